' Stand-in for the control head, the device that the program talks to over TCP (TCPControl.vb) and that
' can't be had here. Written from the program's own exchanges: each connection carries one command of four
' bytes, 71 00 SEC CHK, and the stand-in answers it from what it keeps in memory:
'   SEC 03  write table: keeps the bytes that follow and answers "Finished"
'   SEC 07  write name:  keeps the text up to and including its NUL and answers "Finished"
'   SEC 04  read table:  sends the kept table, padded with blank records to 32 (all blank before a write)
'   SEC 08  read name:   sends the kept text (nothing before a write)
'   SEC 09  identity:    sends the revision string given on the command line
' Usage: mono ControlHead.exe ADDRESS PORT REVISION, e.g. 127.0.0.1 9760 "Control Head Rev 2.0.0.0 01"
Module ControlHead

    Const RecordSize As Integer = 88
    ' A first-generation head takes 27 records (TCPControl.vb:969), the others 32.
    Const ShortTable As Integer = 27 * RecordSize
    Const FullTable As Integer = 32 * RecordSize

    Private table As Byte() = {}
    Private nameText As Byte() = {}
    Private revision As Byte()
    Private ReadOnly keep As New Object

    Sub Main(ByVal args As String())
        revision = Text.Encoding.ASCII.GetBytes(args(2))
        Dim listener As New TcpListener(IPAddress.Parse(args(0)), CInt(args(1)))
        listener.Start()
        Say("listening on " & args(0) & ":" & args(1) & ", identity """ & args(2) & """")
        Do
            Dim client As TcpClient = listener.AcceptTcpClient()
            Dim worker As New Thread(Sub() Answer(client))
            worker.IsBackground = True
            worker.Start()
        Loop
    End Sub

    Sub Answer(ByVal client As TcpClient)
        Try
            Using client
                Dim stream As NetworkStream = client.GetStream()
                Dim command As Byte() = ReadBytes(stream, 4, 4)
                If command.Length < 4 Then Exit Sub
                Select Case command(2)
                    Case 3
                        Dim received As Byte() = ReadBytes(stream, ShortTable, FullTable, client.Client)
                        SyncLock keep
                            table = received
                        End SyncLock
                        Say("table written, " & received.Length & " bytes")
                        stream.Write(Text.Encoding.ASCII.GetBytes("Finished"), 0, 8)
                    Case 7
                        Dim received As New List(Of Byte)
                        Dim b As Integer = stream.ReadByte()
                        While b >= 0
                            received.Add(CByte(b))
                            If b = 0 Then Exit While
                            b = stream.ReadByte()
                        End While
                        SyncLock keep
                            nameText = received.ToArray()
                        End SyncLock
                        Say("name written: " & Text.Encoding.ASCII.GetString(nameText).TrimEnd(Chr(0)))
                        stream.Write(Text.Encoding.ASCII.GetBytes("Finished"), 0, 8)
                    Case 4
                        Dim reply As Byte() = TableToSend()
                        stream.Write(reply, 0, reply.Length)
                        Say("table read")
                    Case 8
                        Dim reply As Byte()
                        SyncLock keep
                            reply = nameText
                        End SyncLock
                        stream.Write(reply, 0, reply.Length)
                        Say("name read")
                    Case 9
                        stream.Write(revision, 0, revision.Length)
                        Say("identity read")
                End Select
                ' The program closes the connection once it has read what it wants.
                Dim rest(255) As Byte
                While stream.Read(rest, 0, rest.Length) > 0
                End While
            End Using
        Catch ex As Exception
            ' The program closed the connection early (it reads only what its table size needs).
        End Try
    End Sub

    ' Reads until least bytes have come, then goes on while more come within 300 ms, up to most bytes.
    Function ReadBytes(ByVal stream As NetworkStream, ByVal least As Integer, ByVal most As Integer, Optional ByVal socket As Socket = Nothing) As Byte()
        Dim buffer(most - 1) As Byte
        Dim count As Integer = 0
        While count < most
            If count >= least AndAlso Not socket.Poll(300000, SelectMode.SelectRead) Then Exit While
            Dim n As Integer = stream.Read(buffer, count, most - count)
            If n = 0 Then Exit While
            count += n
        End While
        ReDim Preserve buffer(count - 1)
        Return buffer
    End Function

    ' The kept records, then blank ones up to 32: FF n FF FF FF FF FF FF and 80 x FF, as the program's
    ' own blank record (Main.FunctionTree.vb InitializeDataArray).
    Function TableToSend() As Byte()
        Dim reply(FullTable - 1) As Byte
        SyncLock keep
            Array.Copy(table, reply, Math.Min(table.Length, FullTable))
            For i As Integer = table.Length To FullTable - 1
                reply(i) = If(i Mod RecordSize = 1, CByte(i \ RecordSize + 1), CByte(255))
            Next
        End SyncLock
        Return reply
    End Function

    Sub Say(ByVal text As String)
        Console.WriteLine("control head: " & text)
    End Sub

End Module
