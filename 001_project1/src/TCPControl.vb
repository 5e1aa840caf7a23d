' Drives a control head over TCP at the address in My.Settings.ControlHeadAddress, port 9760,
' opening a new TcpClient for each operation that TCPFunction picks by string. Each operation
' starts a BeginConnect and polls it with DoEvents against a countdown field on Main. It then
' sends a four-byte command frame: &H71, &H00, a secondary code and a two's-complement checksum.
' After that it waits on Main's countdowns before writing or reading the payload and updating
' Main's controls. Configuration records move through the shared allData array, bounded by
' ArraySize; Receive_Revision sets ArraySize to 27 for 1.0 firmware, which shortens every later
' record loop. After Receive_TCP fills allData, TotalUploadCkSum rebuilds the record checksums,
' and DateStamp splits "name.ssc timestamp" text for both file-name operations.
Imports System.IO
Imports System.Net.Sockets

Module TCPControl

    ''' <summary>
    ''' Passed as the state argument of every BeginConnect; it is Private and never assigned here,
    ''' so it stays Nothing.
    ''' </summary>
    Private state As Object
    ''' <summary>
    ''' Private and never assigned, so BeginConnect gets no callback; each case instead learns of
    ''' completion by polling returnValue.IsCompleted.
    ''' </summary>
    Private requestCallBack As AsyncCallback
    ''' <summary>
    ''' Holds the IAsyncResult of the most recent BeginConnect; every case overwrites it before
    ''' polling, so no state carries over between calls.
    ''' </summary>
    Private returnValue As IAsyncResult
    ''' <summary>
    ''' Cleared before each "Finished" wait loop and set only when the head's reply decodes to
    ''' exactly "Finished"; that is one of the two ways out of those loops.
    ''' </summary>
    Private closeFlag As Boolean



    ''' <summary>
    ''' The argument must match a Case string exactly, including the spelling "Receive_Filname"; any
    ''' other value matches no Case and the call does nothing. Each case creates and closes its own
    ''' TcpClient, so no connection outlives one call.
    ''' </summary>
    Sub TCPFunction(ByVal tcpSelect As String)



        Select Case tcpSelect
            Case "Send_TCP"

                Dim TCP_Client As New System.Net.Sockets.TcpClient
                Dim theAddress As System.Net.IPAddress

                theAddress = System.Net.IPAddress.Parse(My.Settings.ControlHeadAddress)
                Try
                    ' The connect is asynchronous so the UI can keep pumping messages in the
                    ' polling loop below; the 33-byte send buffer size is set on the same client
                    ' before any write.
                    returnValue = TCP_Client.Client.BeginConnect(theAddress, 9760, requestCallBack, state)
                    TCP_Client.SendBufferSize = 33
                Catch ex As Exception
                    System.Windows.Forms.Application.DoEvents()
                    ConnectionError()
                    Trace.TraceError(ex.ToString())
                    Exit Sub
                End Try

                Dim Counter As Integer = 0

                ' Only code that runs during DoEvents can lower Main.timerPop. That is what ends a
                ' connect attempt that never completes: below 3 the case reports ConnectionError
                ' and returns.
                Main.timerPop = 15


                While Not returnValue.IsCompleted
                    Main.txtConnection.Text = " Updating Control Head... "
                    System.Windows.Forms.Application.DoEvents()
                    If Main.timerPop < 3 Then
                        ConnectionError()
                        Exit Sub

                    End If
                End While


                ' Connected only changes the status text here; a client that did not connect is
                ' caught later when GetStream or Write throws.
                If TCP_Client.Connected Then

                    Main.txtConnection.Text = " Updating Control Head... "

                End If


                System.Windows.Forms.Application.DoEvents()
                Dim updateCH As Byte
                updateCH = &H71 'Name: Write Configuration with Clear Status to Control Head Command
                Dim updateCHPRI As Byte
                updateCHPRI = &H0 'Primary Device Address 
                Dim updateCHSEC As Byte
                updateCHSEC = &H3 'Secondary Device

                'Calculate CheckSum
                Dim checkSumCalc As Byte
                ' The checksum makes all four bytes sum to zero modulo 256: &H71 + 0 + 3 = 116,
                ' 116 Xor 255 = 139, plus 1 = 140, and 116 + 140 = 256.
                checkSumCalc = ((((((updateCHPRI + updateCH) + updateCHSEC) Xor 255) + 1)))

                'Assemble Message
                Dim tcpMessage As String = Chr(updateCH) & Chr(updateCHPRI) & Chr(updateCHSEC) & Chr(checkSumCalc)

                'Assemble Message
                Dim msgToSend() As Byte = Text.Encoding.Default.GetBytes(tcpMessage)

                Try
                    Dim tcpStream As NetworkStream
                    System.Windows.Forms.Application.DoEvents()
                    tcpStream = TCP_Client.GetStream()

                    ' The command goes out first so the head is told a configuration write follows
                    ' before any record bytes arrive.
                    tcpStream.Write(msgToSend, 0, msgToSend.Length)

                Catch ex As Exception
                    ConnectionError()
                    Trace.TraceError(ex.ToString())
                    Exit Sub
                End Try


                ' Gives the head time to act on the command before the payload starts; the loop
                ' runs until something outside it drops Main.ProgressTimer to 3 or below.
                Main.ProgressTimer = 10
                While Main.ProgressTimer > 3
                    Counter = Main.timerPop

                    System.Windows.Forms.Application.DoEvents()


                End While

                tcpMessage = ""

                ' Records run from index 1 to ArraySize, and each one is 8 header bytes plus 20
                ' function slots of 4 bytes, or 88 bytes. With ArraySize at 27 the payload is 27 ×
                ' 88 = 2376 bytes. Receive_TCP reads them back in the same order.
                For n As Integer = 1 To ArraySize

                    ' Each field goes through Chr and is later encoded as one character, so every
                    ' field value has to be a character code Chr accepts.
                    tcpMessage = tcpMessage & Chr(allData(n).MIDhd) & Chr(allData(n).PIDBtnNum) & Chr(allData(n).CTRLBtn) & Chr(allData(n).TMRBtn) & Chr(allData(n).CHKSum) & Chr(allData(n).Reserve1) & Chr(allData(n).Reserve2) & Chr(allData(n).Reserve3)
                    For i As Integer = 0 To 19
                        tcpMessage = tcpMessage & Chr(allData(n).funcData(i).functMID) & Chr(allData(n).funcData(i).functPID) & Chr(allData(n).funcData(i).functData) & Chr(allData(n).funcData(i).functckSum)


                    Next
                    ' The progress bar advances once per record, so its step size and maximum have
                    ' to suit ArraySize.
                    Main.ProgressBar1.PerformStep()

                Next

                System.Windows.Forms.Application.DoEvents()


                'Assemble Message
                msgToSend = Text.Encoding.Default.GetBytes(tcpMessage)

                Try
                    Dim tcpStream As NetworkStream
                    System.Windows.Forms.Application.DoEvents()
                    tcpStream = TCP_Client.GetStream()

                    ' The whole configuration is written in one call after the string is fully
                    ' built.
                    tcpStream.Write(msgToSend, 0, msgToSend.Length)

                Catch ex As Exception
                    ' Unlike the earlier writes, a failure here does not return, so the code still
                    ' goes on into the "Finished" wait below.
                    ConnectionError()
                    Trace.TraceError(ex.ToString())
                End Try

                'Timeout to reconnect

                closeFlag = False

                ' A budget of 200 for the reply: the loop stops on "Finished" or once
                ' Main.ProgressTimer falls below 5, and either way the client is then closed.
                Main.ProgressTimer = 200

                Try
                    While Not closeFlag
                        Dim tcpStream As NetworkStream
                        tcpStream = TCP_Client.GetStream()

                        System.Windows.Forms.Application.DoEvents()

                        If tcpStream.DataAvailable() Then
                            System.Windows.Forms.Application.DoEvents()
                            If tcpStream.CanRead Then
                                TCP_Client.ReceiveBufferSize = 33
                                System.Windows.Forms.Application.DoEvents()
                                ' Eight bytes matches the length of "Finished"; the reply counts
                                ' only if those eight characters come back from a single Read.
                                Dim streamData(7) As Byte
                                Dim recMessage As String = String.Empty
                                Dim datalength As Integer = tcpStream.Read(streamData, 0, streamData.Length)

                                recMessage = System.Text.Encoding.Default.GetString(streamData, 0, datalength)

                                If recMessage = "Finished" Then
                                    closeFlag = True


                                End If

                            End If
                        End If

                        ' A timeout here is not treated as an error; control falls through to
                        ' Close as if "Finished" had arrived.
                        If Main.ProgressTimer < 5 Then

                            Exit While

                        End If


                        System.Windows.Forms.Application.DoEvents()

                    End While

                Catch ex As Exception
                    Trace.AutoFlush = True

                    ConnectionError()

                    Trace.TraceError(ex.ToString())
                    Exit Sub
                End Try


                Try


                    TCP_Client.Close()

                    ' This case leaves the progress bar and menu strip as they are; Send_FileName
                    ' is the case that resets the bar and re-enables Main.MenuStrip1 when it
                    ' finishes.
                    Main.txtConnection.Text = "Updating Control Head....."

                Catch ex As Exception
                    ConnectionError()

                    Trace.TraceError(ex.ToString())
                End Try

            ' Sends the command with secondary code 7 and then a name-and-timestamp string, so the
            ' head can store when it was last programmed.
            Case "Send_FileName"

                Dim TCP_Client As New System.Net.Sockets.TcpClient
                Dim theAddress As System.Net.IPAddress

                theAddress = System.Net.IPAddress.Parse(My.Settings.ControlHeadAddress)

                Try
                    returnValue = TCP_Client.Client.BeginConnect(theAddress, 9760, requestCallBack, state)
                    TCP_Client.SendBufferSize = 33
                Catch ex As Exception
                    System.Windows.Forms.Application.DoEvents()

                    ConnectionError()
                    Trace.TraceError(ex.ToString())
                    Exit Sub
                End Try

                Main.timerPop = 15


                While Not returnValue.IsCompleted
                    Main.txtConnection.Text = " Updating Control Head...... "
                    System.Windows.Forms.Application.DoEvents()
                    If Main.timerPop < 3 Then
                        ConnectionError()
                        Exit Sub

                    End If
                End While


                If TCP_Client.Connected Then

                    Main.txtConnection.Text = " Updating Control Head....... "

                End If

                Dim ctrlHeadMsg As Byte
                ctrlHeadMsg = &H71

                Dim PriDevAddress As Byte
                PriDevAddress = &H0  'Primary Device

                Dim secDvcAddress As Byte
                secDvcAddress = &H7 'Secondary Device

                Dim checkSum As Byte

                ' &H71 + 0 + 7 = 120, 120 Xor 255 = 135, plus 1 gives 136 as the checksum.
                checkSum = ((((((PriDevAddress + ctrlHeadMsg) + secDvcAddress) Xor 255) + 1)))

                'Assemble Message
                Dim tcpMessage As String
                tcpMessage = Chr(ctrlHeadMsg) & Chr(PriDevAddress) & Chr(secDvcAddress) & Chr(checkSum)

                ' The frame is built first but written only after this countdown from 20 falls to
                ' 3 or below.
                Main.ProgressTimer = 20

                Main.txtConnection.Text = " Updating Control Head........ "

                While Main.ProgressTimer > 3
                    System.Windows.Forms.Application.DoEvents()

                End While


                System.Windows.Forms.Application.DoEvents()
                Dim msgToSend() As Byte = Text.Encoding.Default.GetBytes(tcpMessage)

                Try
                    Dim tcpStream As NetworkStream
                    System.Windows.Forms.Application.DoEvents()
                    tcpStream = TCP_Client.GetStream()

                    tcpStream.Write(msgToSend, 0, msgToSend.Length)

                Catch ex As Exception
                    ConnectionError()
                    Trace.TraceError(ex.ToString())
                    Exit Sub
                End Try

                Main.ProgressTimer = 10
                While Main.ProgressTimer > 3
                    Dim Counter As Integer = Main.timerPop
                    System.Windows.Forms.Application.DoEvents()


                End While

                Dim timeDate As DateTime = DateTime.Now
                tcpMessage = ""
                ' The text is Main.displayName, a space, the current time in the current culture's
                ' format, and a trailing null character. DateStamp receives it ByVal, so
                ' tcpMessage is sent unchanged while DateStamp may trim Main.displayName and fill
                ' TextBox2.
                tcpMessage = Main.displayName & " " & timeDate & vbNullChar
                DateStamp(tcpMessage)

                ' Unlike the command frames, this part uses ASCII encoding, so any character
                ' outside ASCII in the name or timestamp is sent as "?".
                msgToSend = Text.Encoding.ASCII.GetBytes(tcpMessage)

                Main.ProgressBar1.Value = 100


                Try
                    Dim tcpStream As NetworkStream
                    System.Windows.Forms.Application.DoEvents()
                    tcpStream = TCP_Client.GetStream()

                    tcpStream.Write(msgToSend, 0, msgToSend.Length)

                Catch ex As Exception
                    ConnectionError()
                    Trace.TraceError(ex.ToString())
                    Exit Sub
                End Try

                ' Waits until Main.ProgressTimer reaches zero or below before listening for the
                ' head's reply.
                Main.ProgressTimer = 20
                While Main.ProgressTimer > 0
                    Dim Counter As Integer = Main.ProgressTimer
                    Main.txtConnection.Text = " Updating Control Head........ "
                    System.Windows.Forms.Application.DoEvents()

                End While

                closeFlag = False

                ' Same reply protocol as Send_TCP: 8-byte reads compared with "Finished", or a
                ' give-up once Main.ProgressTimer falls below 5.
                Main.ProgressTimer = 200

                Try
                    While Not closeFlag
                        Dim tcpStream As NetworkStream
                        tcpStream = TCP_Client.GetStream()

                        System.Windows.Forms.Application.DoEvents()

                        If tcpStream.DataAvailable() Then
                            System.Windows.Forms.Application.DoEvents()
                            If tcpStream.CanRead Then
                                TCP_Client.ReceiveBufferSize = 33
                                System.Windows.Forms.Application.DoEvents()
                                Dim streamData(7) As Byte
                                Dim recMessage As String = String.Empty
                                Dim datalength As Integer = tcpStream.Read(streamData, 0, streamData.Length)

                                recMessage = System.Text.Encoding.Default.GetString(streamData, 0, datalength)

                                If recMessage = "Finished" Then
                                    closeFlag = True

                                End If

                            End If
                        End If
                        Main.txtConnection.Text = " Updating Control Head........ "
                        If Main.ProgressTimer < 5 Then

                            Exit While

                        End If


                        System.Windows.Forms.Application.DoEvents()


                    End While

                Catch ex As Exception
                    Trace.AutoFlush = True

                    ConnectionError()

                    Trace.TraceError(ex.ToString())
                    Exit Sub
                End Try

                Try


                    ' This is the closing step of a write: after Close it reports completion and
                    ' returns the UI to idle, with the bar at 0, the status text cleared and the
                    ' menu enabled again.
                    TCP_Client.Close()
                    Main.txtConnection.Text = "Updating Control Head Complete."
                    MsgBox("Updated Control Head Configuration Complete", , "Update Configuration")
                    Main.ProgressBar1.Value = 0
                    Main.txtConnection.Text = ""
                    Main.MenuStrip1.Enabled = True

                Catch ex As Exception
                    ConnectionError()
                    Trace.TraceError(ex.ToString())
                End Try

            ' Asks the head for its configuration with secondary code 7 replaced by 4 and reads
            ' ArraySize records straight into allData.
            Case "Receive_TCP"
                Dim TCP_Client As New System.Net.Sockets.TcpClient
                Dim theAddress As System.Net.IPAddress

                theAddress = System.Net.IPAddress.Parse(My.Settings.ControlHeadAddress)
                Try
                    returnValue = TCP_Client.Client.BeginConnect(theAddress, 9760, requestCallBack, state)
                    TCP_Client.SendBufferSize = 33
                Catch ex As Exception
                    System.Windows.Forms.Application.DoEvents()

                    ConnectionError()
                    Trace.TraceError(ex.ToString())
                    Exit Sub
                End Try

                Main.timerPop = 15


                ' A connect timeout in this case returns without calling ConnectionError, so the
                ' status text and menu stay as they were.
                While Not returnValue.IsCompleted
                    Main.txtConnection.Text = " Downloading... "
                    System.Windows.Forms.Application.DoEvents()
                    If Main.timerPop < 3 Then
                        Exit Sub

                    End If
                End While

                Dim UpLdCH As Byte
                UpLdCH = &H71 'Upload Configuration 

                Dim UpLdCHPRI As Byte
                UpLdCHPRI = &H0  'Primary Device

                Dim UpLdCHSEC As Byte
                UpLdCHSEC = &H4 'Secondary Device

                Dim checkSumCalc As Byte

                ' &H71 + 0 + 4 = 117, 117 Xor 255 = 138, plus 1 gives 139.
                checkSumCalc = ((((((UpLdCHPRI + UpLdCH) + UpLdCHSEC) Xor 255) + 1)))

                'Assemble Message
                Dim tcpMessage As String
                tcpMessage = Chr(UpLdCH) & Chr(UpLdCHPRI) & Chr(UpLdCHSEC) & Chr(checkSumCalc)

                System.Windows.Forms.Application.DoEvents()
                Dim msgToSend() As Byte = Text.Encoding.Default.GetBytes(tcpMessage)

                Try
                    Dim tcpStream As NetworkStream
                    System.Windows.Forms.Application.DoEvents()
                    tcpStream = TCP_Client.GetStream()

                    tcpStream.Write(msgToSend, 0, msgToSend.Length)



                Catch ex As Exception
                    ConnectionError()
                    Trace.TraceError(ex.ToString())
                    Exit Sub
                End Try
                ' The reply is checked only once, below, so this wait has to be long enough for
                ' the head to start sending.
                Main.ProgressTimer = 10
                While Main.ProgressTimer > 3
                    Dim Counter As Integer = Main.timerPop
                    System.Windows.Forms.Application.DoEvents()


                End While

                Try
                    Dim tcpStream As NetworkStream
                    tcpStream = TCP_Client.GetStream()

                    System.Windows.Forms.Application.DoEvents()

                    ' If no bytes have arrived by now, nothing is read, allData is left as it was,
                    ' and the client is simply closed.
                    If tcpStream.DataAvailable() Then
                        System.Windows.Forms.Application.DoEvents()
                        If tcpStream.CanRead Then
                            TCP_Client.ReceiveBufferSize = 33
                            System.Windows.Forms.Application.DoEvents()
                            ' Existing records are cleared before the incoming ones are written
                            ' over them.
                            ClearAllData()


                            ' ArrayPosition is a shared variable rather than a local one, so after
                            ' this loop it holds ArraySize + 1.
                            For ArrayPosition = 1 To ArraySize
                                ' ReDim gives each record ArraySize + 1 function slots (indexes 0
                                ' to ArraySize), while only slots 0 to 19 are filled below.
                                ReDim allData(ArrayPosition).funcData(ArraySize)
                                ' ReadByte blocks until a byte arrives and returns -1 at end of
                                ' stream; the field order mirrors the 88-byte record layout that
                                ' Send_TCP writes.
                                allData(ArrayPosition).MIDhd = tcpStream.ReadByte()
                                allData(ArrayPosition).PIDBtnNum = tcpStream.ReadByte()
                                allData(ArrayPosition).CTRLBtn = tcpStream.ReadByte()
                                allData(ArrayPosition).TMRBtn = tcpStream.ReadByte()
                                allData(ArrayPosition).CHKSum = tcpStream.ReadByte()
                                allData(ArrayPosition).Reserve1 = tcpStream.ReadByte()
                                allData(ArrayPosition).Reserve2 = tcpStream.ReadByte()
                                allData(ArrayPosition).Reserve3 = tcpStream.ReadByte()
                                System.Windows.Forms.Application.DoEvents()


                                ' Main.FunctPosition serves as the loop variable, so the form's
                                ' field changes while this runs and is set back to 0 afterwards.
                                For Main.FunctPosition = 0 To 19
                                    allData(ArrayPosition).funcData(Main.FunctPosition).functMID = tcpStream.ReadByte()
                                    allData(ArrayPosition).funcData(Main.FunctPosition).functPID = tcpStream.ReadByte()
                                    allData(ArrayPosition).funcData(Main.FunctPosition).functData = tcpStream.ReadByte()
                                    allData(ArrayPosition).funcData(Main.FunctPosition).functckSum = tcpStream.ReadByte()


                                Next
                                Main.ProgressBar1.PerformStep()

                            Next

                            ' The CHKSum values just read are overwritten with ones recomputed
                            ' from each record's function checksums.
                            TotalUploadCkSum()
                            Main.FunctPosition = 0


                        End If
                    End If

                Catch ex As Exception
                    Trace.AutoFlush = True

                    ConnectionError()

                    Trace.TraceError(ex.ToString())
                    Exit Sub
                End Try


                Try
                    TCP_Client.Close()
                    Main.txtConnection.Text = "Downloading Control Head Configuration."


                Catch ex As Exception
                    ConnectionError()
                    Trace.TraceError(ex.ToString())
                End Try
            ' Requests the stored name and timestamp with secondary code 8 and hands the reply to
            ' DateStamp.
            Case "Receive_Filname"

                Dim TCP_Client As New System.Net.Sockets.TcpClient
                Dim theAddress As System.Net.IPAddress

                theAddress = System.Net.IPAddress.Parse(My.Settings.ControlHeadAddress)
                Try
                    returnValue = TCP_Client.Client.BeginConnect(theAddress, 9760, requestCallBack, state)
                    TCP_Client.SendBufferSize = 33
                Catch ex As Exception
                    System.Windows.Forms.Application.DoEvents()

                    ConnectionError()
                    Trace.TraceError(ex.ToString())
                    Exit Sub
                End Try

                ' This case allows 20 rather than 15 for the connect and, like Receive_TCP,
                ' returns silently on timeout.
                Main.timerPop = 20


                While Not returnValue.IsCompleted
                    System.Windows.Forms.Application.DoEvents()
                    If Main.timerPop < 3 Then
                        Exit Sub

                    End If
                End While

                If TCP_Client.Connected Then

                    Main.txtConnection.Text = " Downloading... "

                End If

                Dim UpLdnameCH As Byte
                UpLdnameCH = &H71 'Upload File Name

                Dim UpLdnameCHPRI As Byte
                UpLdnameCHPRI = &H0 'Primary Device Address 

                Dim UpLdnameSEC As Byte
                UpLdnameSEC = &H8 'Secondary Device

                Dim nmcheckSumCalc As Byte

                ' &H71 + 0 + 8 = 121, 121 Xor 255 = 134, plus 1 gives 135.
                nmcheckSumCalc = ((((((UpLdnameCHPRI + UpLdnameCH) + UpLdnameSEC) Xor 255) + 1)))

                Dim nametcpMessage As String
                nametcpMessage = Chr(UpLdnameCH) & Chr(UpLdnameCHPRI) & Chr(UpLdnameSEC) & Chr(nmcheckSumCalc)

                'Assemble Message
                Dim msgToSend() As Byte = Text.Encoding.Default.GetBytes(nametcpMessage)

                Try
                    System.Windows.Forms.Application.DoEvents()
                    Dim tcpStream As NetworkStream
                    tcpStream = TCP_Client.GetStream()

                    tcpStream.Write(msgToSend, 0, msgToSend.Length)

                Catch ex As Exception
                    ConnectionError()
                    Trace.TraceError(ex.ToString())
                    Exit Sub
                End Try

                ' The longest pre-read wait of all the cases, 50 down to 3, before the single
                ' DataAvailable check.
                Main.ProgressTimer = 50
                While Main.ProgressTimer > 3
                    Dim Counter As Integer = Main.timerPop
                    System.Windows.Forms.Application.DoEvents()


                End While

                Try
                    Dim tcpStream As NetworkStream
                    tcpStream = TCP_Client.GetStream()

                    System.Windows.Forms.Application.DoEvents()

                    If tcpStream.DataAvailable() Then
                        System.Windows.Forms.Application.DoEvents()
                        If tcpStream.CanRead Then
                            TCP_Client.ReceiveBufferSize = 33
                            System.Windows.Forms.Application.DoEvents()
                            ' Up to 256 bytes are taken in one Read; anything beyond that, or
                            ' arriving after it, is not read.
                            Dim streamData(255) As Byte
                            Dim recMessage As String = String.Empty
                            Main.ProgressBar1.Value = 100

                            Dim datalength As Integer = tcpStream.Read(streamData, 0, streamData.Length)

                            recMessage = System.Text.Encoding.Default.GetString(streamData, 0, datalength)
                            ' DateStamp splits the reply at ".ssc" into Main.displayName and the
                            ' last-programmed text.
                            DateStamp(recMessage)


                        End If
                    End If


                Catch ex As Exception
                    Trace.AutoFlush = True

                    ConnectionError()

                    Trace.TraceError(ex.ToString())
                    Exit Sub
                End Try

                ' The earlier loop has already left Main.ProgressTimer at 3 or less, so this waits
                ' for it to reach zero or below before closing.
                While Main.ProgressTimer > 0
                    Dim Counter As Integer = Main.ProgressTimer
                    System.Windows.Forms.Application.DoEvents()

                End While

                Try
                    TCP_Client.Close()
                    Main.txtConnection.Text = "Downloading Configuration Completed"
                    MsgBox("Download Control Head Configuration Complete", , "Download Configuration")
                    Main.ProgressBar1.Value = 0
                    Main.txtConnection.Text = ""
                    Main.MenuStrip1.Enabled = True
                Catch ex As Exception
                    ConnectionError()
                    Trace.TraceError(ex.ToString())
                End Try

            ' Reads the head's revision string, works out which head type and firmware level is
            ' attached, and sets menus, defaults, ArraySize and Main.chRevision to match.
            Case "Receive_Revision"
                Dim TCP_Client As New System.Net.Sockets.TcpClient

                ' Reads on this client give up after 300 ms; the resulting exception goes to the
                ' RR006 handler below.
                TCP_Client.ReceiveTimeout = 300
                Dim theAddress As System.Net.IPAddress

                theAddress = System.Net.IPAddress.Parse(My.Settings.ControlHeadAddress)

                Try
                    returnValue = TCP_Client.Client.BeginConnect(theAddress, 9760, requestCallBack, state)
                    TCP_Client.SendBufferSize = 33

                Catch ex As Exception

                    System.Windows.Forms.Application.DoEvents()
                    ConnectionError()
                    Trace.TraceError(ex.ToString())
                    Exit Sub
                End Try

                ' On timeout this case leaves the loop and still tries the write; a failed connect
                ' then shows up in the write's handler, which clears chRevision and sets
                ' errorFlag.
                Main.connectTimer = 250
                While Not returnValue.IsCompleted
                    System.Windows.Forms.Application.DoEvents()
                    If Main.connectTimer < 3 Then


                        Exit While

                    End If

                End While

                Dim revMsg As Byte
                revMsg = &H71 'Upload Revision

                Dim revPRIDevAddress As Byte
                revPRIDevAddress = &H0  'Primary Device

                Dim revSECDvcAddress As Byte
                revSECDvcAddress = &H9 'Secondary Device

                Dim revNMcheckSum As Byte

                Dim revmessage As String

                Try
                    ' &H71 + 0 + 9 = 122, 122 Xor 255 = 133, plus 1 gives 134; the operands are
                    ' constants here.
                    revNMcheckSum = ((((((revPRIDevAddress + revMsg) + revSECDvcAddress) Xor 255) + 1)))

                    'Assemble Message
                    revmessage = Chr(revMsg) & Chr(revPRIDevAddress) & Chr(revSECDvcAddress) & Chr(revNMcheckSum)
                Catch ex As Exception

                End Try

                Dim msgToSend() As Byte = Text.Encoding.Default.GetBytes(revmessage)

                Try
                    System.Windows.Forms.Application.DoEvents()
                    Dim tcpStream As NetworkStream
                    tcpStream = TCP_Client.GetStream()

                    tcpStream.Write(msgToSend, 0, msgToSend.Length)

                Catch ex As Exception
                    Main.chRevision = ""
                    MsgBox("Unable to establish connection !!!")
                    Main.errorFlag = True
                    Trace.TraceError(ex.ToString())

                    Exit Sub
                End Try
                Dim revString As String

                Main.connectTimer = 25

                While Main.connectTimer > 3
                    System.Windows.Forms.Application.DoEvents()


                End While

                Try
                    Dim tcpStream As NetworkStream
                    tcpStream = TCP_Client.GetStream()
                    System.Windows.Forms.Application.DoEvents()
                    If tcpStream.DataAvailable() Then
                        System.Windows.Forms.Application.DoEvents()
                        If tcpStream.CanRead Then
                            TCP_Client.ReceiveBufferSize = 33
                            System.Windows.Forms.Application.DoEvents()
                            ' The reply is read once into 29 bytes, so revString has at most 29
                            ' characters.
                            Dim streamData(28) As Byte
                            Dim datalength As Integer = tcpStream.Read(streamData, 0, streamData.Length)
                            Main.responseData = System.Text.Encoding.Default.GetString(streamData, 0, datalength)
                            revString = Main.responseData
                            Trace.TraceInformation("Control Head Sensed : " & revString)
                            Dim revisionString As String
                            revisionString = My.Application.Info.Version.ToString
                            revisionString = "Control Head Rev " & revisionString

                            ' stringVersion is every character from index 25 on. A reply of
                            ' exactly 25 characters leaves it empty and takes the 1.0 branch
                            ' further down; a shorter reply makes Remove throw and lands in the
                            ' RR006 handler.
                            Dim stringVersion As String = revString.Remove(0, 25)
                            ' For the reply to match revisionString later, its first 17 characters
                            ' must read "Control Head Rev ", so index 17 is the first character
                            ' after that prefix.
                            Dim stringControlHead As String = revString.Substring(17, 1)

                            'testing the string
                            If stringVersion <> "" Then
                                ' Comparing a string with a number converts the string to a
                                ' number, so a non-numeric character here throws and ends in the
                                ' RR006 handler.
                                If stringControlHead > 1 Then
                                    ' Codes 1, 2 and 3 each set connectionControlHDType to one
                                    ' head type and disable the Load Default and Load Blank items
                                    ' of the other two types.
                                    If stringVersion = 1 Then
                                        Main.connectionControlHDType = "SSP3000"
                                        Main.LoadDefaultPA300CNToolStripMenuItem.Enabled = False
                                        Main.LoadBlankPA300CNConfigurationToolStripMenuItem.Enabled = False
                                        Main.LoadDefaultSSP2000ToolStripMenuItem.Enabled = False
                                        Main.LoadBlankSSP2000ConfigurationToolStripMenuItem.Enabled = False
                                    End If

                                    If stringVersion = 2 Then
                                        Main.connectionControlHDType = "PA300-CN"
                                        Main.LoadDefaultSSP2000ToolStripMenuItem.Enabled = False
                                        Main.LoadBlankSSP2000ConfigurationToolStripMenuItem.Enabled = False
                                        Main.LoadDefaultSSP3000ToolStripMenuItem.Enabled = False
                                        Main.LoadBlankSSP3000ConfigurationToolStripMenuItem.Enabled = False
                                    End If

                                    If stringVersion = 3 Then
                                        Main.connectionControlHDType = "SSP2000"
                                        Main.LoadDefaultSSP3000ToolStripMenuItem.Enabled = False
                                        Main.LoadBlankSSP3000ConfigurationToolStripMenuItem.Enabled = False
                                        Main.LoadDefaultPA300CNToolStripMenuItem.Enabled = False
                                        Main.LoadBlankPA300CNConfigurationToolStripMenuItem.Enabled = False
                                    End If


                                    ' When the reported type differs from the loaded
                                    ' Main.controlHeadType, the user is asked to save, but only if
                                    ' configChange is set, and then that type's defaults are
                                    ' loaded.
                                    If (stringVersion = 1) And ((Main.controlHeadType = "PA300-CN") Or (Main.controlHeadType = "SSP2000")) Then
                                        If Main.configChange Then
                                            ' Style 16 shows the critical icon with only an OK
                                            ' button.
                                            Dim result = MsgBox("Please save current configuration, Connecting to SSP3000 ControlHead", 16, "Changing Control Head Device")

                                            If result = vbOK Then
                                                Main.SaveAsToolStripMenuItem.PerformClick()
                                            End If
                                        End If
                                        Main.LoadDefaults("SSP3000")
                                        Main.connectionControlHDType = "SSP3000"
                                    End If
                                    If (stringVersion = 2) And ((Main.controlHeadType = "SSP3000") Or (Main.controlHeadType = "SSP2000")) Then
                                        If Main.configChange Then
                                            Dim result = MsgBox("Please save current configuration, Connecting to PA300-CN ControlHead", 16, "Changing Control Head Device")

                                            If result = vbOK Then
                                                Main.SaveAsToolStripMenuItem.PerformClick()
                                            End If
                                        End If
                                        Main.LoadDefaults("PA300-CN")
                                        Main.connectionControlHDType = "PA300-CN"
                                    End If
                                    If (stringVersion = 3) And ((Main.controlHeadType = "PA300-CN") Or (Main.controlHeadType = "SSP3000")) Then
                                        If Main.configChange Then
                                            Dim result = MsgBox("Please save current configuration, Connecting to SSP2000 ControlHead", 16, "Changing Control Head Device")

                                            If result = vbOK Then
                                                Main.SaveAsToolStripMenuItem.PerformClick()
                                            End If
                                        End If
                                        Main.LoadDefaults("SSP2000")
                                        Main.connectionControlHDType = "SSP2000"
                                    End If


                                    ' "Control Head Rev " is 17 characters; a version of the form
                                    ' a.b.c.d with single digits makes 24 in all, and removing
                                    ' four characters at index 20 leaves "Control Head Rev a.b".
                                    revisionString = revisionString.Remove(20, 4)

                                    ' Both Removes need at least 27 characters. chString drops
                                    ' characters 24 to 26, while responseData keeps its first 20
                                    ' characters plus anything from index 27 on, so that it can be
                                    ' compared with revisionString.
                                    Main.chString = Main.responseData.Remove(24, 3)
                                    Main.responseData = Main.responseData.Remove(20, 7)

                                    Dim stringtest As String = Main.responseData
                                    ' A match stores the trimmed text as the head's revision; a
                                    ' mismatch clears it and asks for a firmware upgrade.
                                    If revisionString = Main.responseData Then
                                        Main.chRevision = Main.responseData
                                        Main.TextBox1.Text = ""
                                    End If
                                    If Not (revisionString = Main.responseData) Then
                                        Main.chRevision = ""
                                        MsgBox("Control Head Firmware Version Is Incompatible, Please Upgrade Firmware", , "Upgrade Firmware TCP_RR002")
                                    End If


                                    Main.TextBox1.Text = ""
                                    ' errorFlag is set on both outcomes, and the return skips the
                                    ' closing wait at the end of this case.
                                    Main.errorFlag = True
                                    TCP_Client.Close()
                                    Exit Sub

                                End If
                                ' A head that reports 1 is treated as 1.0 firmware. Here the save
                                ' prompt appears whether or not configChange is set, and only
                                ' codes 1 and 2 pick a type.
                                If stringControlHead = 1 Then


                                    If (stringVersion = 1) And (stringControlHead = 1) Then
                                        Main.VersionOneFlag = True
                                        Main.VersionOneCHFlag = True
                                        Dim result = MsgBox("Please save current configuration, Connecting to SSP3000 ControlHead", 16, "Changing Control Head Device")

                                        If result = vbOK Then
                                            Main.SaveAsToolStripMenuItem.PerformClick()
                                        End If
                                        Main.connectionControlHDType = "SSP3000"
                                        Main.ctrlHDVerSSP3000Flag = False
                                        Main.LoadDefaultPA300CNToolStripMenuItem.Enabled = False
                                        Main.LoadBlankPA300CNConfigurationToolStripMenuItem.Enabled = False
                                        Main.LoadDefaultSSP2000ToolStripMenuItem.Enabled = False
                                        Main.LoadBlankSSP2000ConfigurationToolStripMenuItem.Enabled = False
                                        Main.LoadDefaults("SSP3000")
                                        Main.ControlHeadVer("SSP3000")
                                        ' This sets chRevision from the untrimmed reply; the
                                        ' comparison below may replace or clear it.
                                        Main.chRevision = Main.responseData
                                        Main.TextBox1.Text = ""
                                    End If
                                    If (stringVersion = 2) And (stringControlHead = 1) Then
                                        Main.VersionOneFlag = True
                                        Main.VersionOneCHFlag = True
                                        Dim result = MsgBox("Please save current configuration, Connecting to PA300-CN ControlHead", 16, "Changing Control Head Device")
                                        If result = vbOK Then
                                            Main.SaveAsToolStripMenuItem.PerformClick()
                                        End If
                                        Main.connectionControlHDType = "PA300-CN"
                                        Main.ctrlHDVerPA300CNFlag = False
                                        Main.LoadDefaultSSP2000ToolStripMenuItem.Enabled = False
                                        Main.LoadDefaultSSP3000ToolStripMenuItem.Enabled = False
                                        Main.LoadDefaults("PA300-CN")
                                        Main.ControlHeadVer("PA300-CN")
                                        Main.chRevision = Main.responseData
                                        Main.TextBox1.Text = ""
                                    End If

                                    ' Limiting ArraySize to 27 shortens the record loops of
                                    ' Send_TCP, Receive_TCP and TotalUploadCkSum for this head.
                                    ArraySize = 27
                                    MsgBox("Software will be limited to 1.0 features, Please Upgrade Firmware", , "Upgrade Firmware TCP_RR003")
                                    Main.chString = Main.responseData.Remove(24, 3)
                                    Main.responseData = Main.responseData.Remove(20, 7)

                                    If revisionString = Main.responseData Then
                                        Main.chRevision = Main.responseData
                                        Main.TextBox1.Text = ""
                                    End If
                                    ' Unlike the branch above, a mismatch here clears chRevision
                                    ' without showing a message.
                                    If Not (revisionString = Main.responseData) Then

                                        Main.chRevision = ""

                                    End If


                                    Main.TextBox1.Text = ""
                                    Main.errorFlag = True
                                    TCP_Client.Close()
                                    Exit Sub

                                End If

                            End If
                            ' An empty version is handled like code 1 in the 1.0 branch, with the
                            ' same menus and ArraySize 27, but without the save prompt or
                            ' LoadDefaults.
                            If stringVersion = "" Then
                                Main.connectionControlHDType = "SSP3000"
                                Main.VersionOneFlag = True
                                Main.VersionOneCHFlag = True
                                Main.ctrlHDVerSSP3000Flag = False
                                Main.ControlHeadVer("SSP3000")
                                Main.chRevision = Main.responseData
                                Main.TextBox1.Text = ""
                                ArraySize = 27
                                Main.LoadDefaultPA300CNToolStripMenuItem.Enabled = False
                                Main.LoadBlankPA300CNConfigurationToolStripMenuItem.Enabled = False
                                Main.LoadDefaultSSP2000ToolStripMenuItem.Enabled = False
                                Main.LoadBlankSSP2000ConfigurationToolStripMenuItem.Enabled = False
                                MsgBox("Software will be limited to 1.0 features, Please Upgrade Firmware", , "Upgrade Firmware TCP_RR005")

                                Main.errorFlag = True
                                TCP_Client.Close()
                                Exit Sub
                            End If

                        End If

                    End If

                Catch ex As Exception
                    Trace.AutoFlush = True

                    Main.chRevision = ""
                    MsgBox("Control Head Firmware Version Is Incompatible, Please Upgrade Firmware", , "Upgrade Firmware TCP_RR006")
                    Trace.TraceError(ex.ToString())
                    Main.errorFlag = True
                    TCP_Client.Close()
                    Exit Sub
                End Try


                ' Reached only when no reply was waiting, or when neither the > 1, = 1 nor
                ' empty-version branch applied; this case never sets Main.ProgressTimer, so the
                ' wait depends on its current value.
                While Main.ProgressTimer > 0
                    Dim Counter1 As Integer = Main.ProgressTimer
                    System.Windows.Forms.Application.DoEvents()

                End While


                Try

                    TCP_Client.Close()

                Catch ex As Exception

                    ConnectionError()


                    ' A failed Close also sets errorFlag, just as every handled exit of this case
                    ' does.
                    Main.errorFlag = True
                    Trace.TraceError(ex.ToString())


                End Try



        End Select

    End Sub

    ''' <summary>
    ''' Recomputes every record's CHKSum from the checksums of function slots 0 through 19, as
    ''' TotalCalcCkSum does for one record.
    ''' </summary>
    Sub TotalUploadCkSum()
        ' Reset for each record inside the loop, so totals never carry over from one record to the
        ' next.
        Dim totalCkSum As Integer = 0
        For ArrayPosition = 1 To ArraySize
            totalCkSum = 0
            For functNum As Integer = 0 To 19
                totalCkSum = totalCkSum + allData(ArrayPosition).funcData(functNum).functckSum
            Next
            ' Each record's CHKSum is the two's complement of its own function checksums. And 255 keeps
            ' the result in byte range. For example, a total of 300 gives 300 Xor 255 = 467, plus
            ' 1 = 468, And 255 = 212, which is -300 mod 256.
            allData(ArrayPosition).CHKSum = ((totalCkSum Xor 255) + 1) And 255
        Next
        ' The shared ArrayPosition is left at ArraySize + 1 by the loop and is set back to the
        ' first record here.
        ArrayPosition = 1

    End Sub

    ''' <summary>
    ''' Puts the form back in an idle state after a failure: an error message in the status box, an
    ''' empty progress bar and an enabled menu strip, so the user can retry.
    ''' </summary>
    Sub ConnectionError()
        Main.txtConnection.Text = "Unable To Download Configuration. Please Check Network Connection."
        Main.ProgressBar1.Value = 0
        Main.MenuStrip1.Enabled = True
    End Sub

    ''' <summary>
    ''' Expects text such as "&lt;name&gt;.ssc &lt;timestamp&gt;" and updates Main.displayName,
    ''' TextBox2 and the logo button's description from it; the argument itself is never changed.
    ''' </summary>
    Sub DateStamp(ByVal timeDate As String)

        Dim tmStampCtr As Integer = 0
        Try
            tmStampCtr = timeDate.IndexOf(".ssc")

            Dim originalText As String
            Dim Code As String
            Dim lastProgrammed As String



            originalText = timeDate
            Code = tmStampCtr.ToString

            ' When ".ssc" sits at the very start, nothing is updated and the method returns.
            If tmStampCtr = 0 Then
                Exit Sub
            End If

            ' When ".ssc" is not found, IndexOf gives -1, no branch runs, and all fields keep
            ' their earlier values.
            If Code <> "-1" Then
                ' For "A.ssc X", tmStampCtr is 1. displayName becomes "A.ssc", keeping the
                ' extension, and lastProgrammed becomes "X", skipping the extension and the one
                ' separator character after it.
                Main.displayName = timeDate.Remove(tmStampCtr + 4)
                ' On the send path the trailing vbNullChar is still part of lastProgrammed and is shown
                ' in TextBox2.
                lastProgrammed = timeDate.Remove(0, tmStampCtr + 5)
                If lastProgrammed <> "" Then
                    Main.TextBox2.Text = "Control Pad Was Last Programmed On: " & Environment.NewLine & lastProgrammed
                End If

                ' The logo button's description shows the name with its extension, the same value
                ' now in Main.displayName.
                Main.btnFSLogo.TextDescrCB.Text = Main.displayName

                Exit Sub
            End If


        Catch ex As Exception
            ' Reached when there is no character after the extension: for "A.ssc" the index is 1,
            ' and removing 1 + 5 = 6 characters from a 5-character string throws.
            Main.TextBox2.Text = "Time Stamp Error..."
            Trace.TraceError(ex.ToString())
        End Try


    End Sub

End Module
