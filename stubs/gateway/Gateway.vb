' Stand-in for the serial-to-Ethernet gateway, the coordinator radio behind it and the mesh's
' radios with their d-LOGGERs. It listens on 127.0.0.1: the data port (default 10001) carries XBee
' API frames, the monitor port (default 10002) sends GATEWAY_OK lines. Each frame's checksum is
' checked (a bad frame gets no answer) and every answer is computed from what the radios and
' loggers hold and what was sent.
' Usage: mono gateway.exe [dataport] [monitorport]

Module Gateway

    Class Radio
        Public Address As String           ' 64-bit address, 16 hex digits
        Public DeviceType As Byte          ' 0 coordinator, 1 router, 2 end device
        Public Values As New Dictionary(Of String, Byte())
        Public LoggerID As String
        Public Readings As New List(Of String)
        Public ClockOffset As TimeSpan     ' the logger's clock less this machine's, until synced
        Public Interval As String = "05"
        Public Mode As String = "00"
        Public Holdoff As String = "0"
        Public Battery As Integer = 1234   ' hundredths of a volt
    End Class

    Private coordinator As Radio
    Private ReadOnly radios As New List(Of Radio)
    Private ReadOnly stateLock As New Object

    Sub Main(ByVal args() As String)
        Dim dataPort As Integer = If(args.Length > 0, CInt(args(0)), 10001)
        Dim monitorPort As Integer = If(args.Length > 1, CInt(args(1)), 10002)
        coordinator = NewRadio("0013A20040000001", "COORD", 0, "", 0, 0)
        coordinator.Values("SM") = {7}
        radios.Add(NewRadio("0013A20040A1B201", "LOGGER1", 1, "DLG000042", &H2D, 12))
        radios.Add(NewRadio("0013A20040A1B202", "LOGGER2", 2, "DLG000043", &H38, 5))

        Dim data As New TcpListener(IPAddress.Loopback, dataPort)
        Dim monitor As New TcpListener(IPAddress.Loopback, monitorPort)
        data.Start()
        monitor.Start()
        StartThread(Sub() Accept(data, AddressOf ServeData))
        StartThread(Sub() Accept(monitor, AddressOf ServeMonitor))
        Console.WriteLine("gateway stand-in: data on 127.0.0.1:{0}, monitor on 127.0.0.1:{1}", dataPort, monitorPort)
        Thread.Sleep(Timeout.Infinite)
    End Sub

    Private Function NewRadio(ByVal address As String, ByVal name As String, ByVal deviceType As Byte, ByVal loggerID As String, ByVal rssi As Byte, ByVal readings As Integer) As Radio
        Dim r As New Radio With {.Address = address, .DeviceType = deviceType, .LoggerID = loggerID, .ClockOffset = TimeSpan.FromDays(-400)}
        r.Values("NI") = Encoding.ASCII.GetBytes(name)
        r.Values("SM") = {8}
        r.Values("SP") = {&H17, &H70}   ' 6000 x 10 ms
        r.Values("ST") = {&H13, &H88}   ' 5000 ms
        r.Values("DB") = {rssi}
        Dim first As New Date(2026, 12, 1, 8, 0, 0)
        For i As Integer = 0 To readings - 1
            r.Readings.Add(first.AddMinutes(5 * i).ToString("yyMMdd HHmmss") & " " & (1000 + 7 * i).ToString("0000") & " " & (200 + rssi + i).ToString("0000"))
        Next
        Return r
    End Function

    Private Sub StartThread(ByVal work As ThreadStart)
        Dim t As New Thread(work)
        t.IsBackground = True
        t.Start()
    End Sub

    Private Sub Accept(ByVal listener As TcpListener, ByVal serve As Action(Of TcpClient))
        Do
            Dim client As TcpClient = listener.AcceptTcpClient()
            StartThread(Sub() serve(client))
        Loop
    End Sub

    Private Sub ServeMonitor(ByVal client As TcpClient)
        Dim line() As Byte = Encoding.ASCII.GetBytes("GATEWAY_OK" & vbCrLf)
        Try
            Do
                client.GetStream().Write(line, 0, line.Length)
                Thread.Sleep(1000)
            Loop
        Catch ex As Exception
            client.Close()
        End Try
    End Sub

    Private Sub ServeData(ByVal client As TcpClient)
        Dim stream As NetworkStream = client.GetStream()
        Dim pending As New List(Of Byte)
        Dim buffer(4095) As Byte
        Try
            Do
                Dim count As Integer = stream.Read(buffer, 0, buffer.Length)
                If count <= 0 Then Exit Do
                For i As Integer = 0 To count - 1
                    pending.Add(buffer(i))
                Next
                Dim frame() As Byte = NextFrame(pending)
                Do While frame IsNot Nothing
                    Dim output As New List(Of Byte)
                    SyncLock stateLock
                        For Each reply As List(Of Byte) In Answer(frame)
                            output.AddRange(MakeFrame(reply))
                        Next
                    End SyncLock
                    stream.Write(output.ToArray(), 0, output.Count)
                    frame = NextFrame(pending)
                Loop
            Loop
        Catch ex As Exception
        End Try
        client.Close()
    End Sub

    ' Takes the next whole frame off pending and returns its frame data, checksum checked;
    ' Nothing while no whole good frame is there. Bytes before a 7E, and bad frames, are dropped.
    Private Function NextFrame(ByVal pending As List(Of Byte)) As Byte()
        Do
            Dim start As Integer = pending.IndexOf(&H7E)
            If start < 0 Then pending.Clear() : Return Nothing
            pending.RemoveRange(0, start)
            If pending.Count < 3 Then Return Nothing
            Dim length As Integer = pending(1) * 256 + pending(2)
            If pending.Count < length + 4 Then Return Nothing
            Dim data() As Byte = pending.GetRange(3, length).ToArray()
            Dim sum As Integer = pending(length + 3)
            For Each b As Byte In data
                sum += b
            Next
            pending.RemoveRange(0, length + 4)
            If sum Mod 256 = &HFF Then Return data
            Console.WriteLine("bad checksum: frame dropped")
        Loop
    End Function

    Private Function MakeFrame(ByVal data As List(Of Byte)) As Byte()
        Dim frame As New List(Of Byte) From {&H7E, CByte(data.Count \ 256), CByte(data.Count Mod 256)}
        Dim sum As Integer
        For Each b As Byte In data
            sum += b
        Next
        frame.AddRange(data)
        frame.Add(CByte(&HFF - sum Mod 256))
        Return frame.ToArray()
    End Function

    ' The frames that answer one frame.
    Private Function Answer(ByVal data() As Byte) As List(Of List(Of Byte))
        Dim replies As New List(Of List(Of Byte))
        ' Every frame here gets its answer whatever its frame ID. A real XBee sends no AT command
        ' response or transmit status for a frame whose ID is 0.
        Dim id As Byte = data(1)
        Select Case data(0)
            Case &H8 ' local AT command
                Dim command As String = Encoding.ASCII.GetString(data, 2, 2)
                If command = "ND" Then
                    For Each r As Radio In radios
                        Dim reply As New List(Of Byte) From {&H88, id, data(2), data(3), 0, &HFF, &HFE}
                        reply.AddRange(AddressBytes(r.Address))
                        reply.AddRange(r.Values("NI"))
                        reply.AddRange(New Byte() {0, &HFF, &HFE, r.DeviceType, 0, &HC1, &H5, &H10, &H1E})
                        replies.Add(reply)
                    Next
                Else
                    Dim reply As New List(Of Byte) From {&H88, id, data(2), data(3)}
                    reply.AddRange(AtValue(coordinator, command, Slice(data, 4)))
                    replies.Add(reply)
                End If

            Case &H17 ' remote AT command
                Dim command As String = Encoding.ASCII.GetString(data, 13, 2)
                For Each r As Radio In Targets(data)
                    Dim reply As New List(Of Byte) From {&H97, id}
                    reply.AddRange(AddressBytes(r.Address))
                    reply.AddRange(New Byte() {&HFF, &HFE, data(13), data(14)})
                    reply.AddRange(AtValue(r, command, Slice(data, 15)))
                    replies.Add(reply)
                Next

            Case &H10 ' transmit request to the loggers
                Dim targetRadios As List(Of Radio) = Targets(data)
                ' This transmit status is added even when the frame ID is 0, where a real XBee
                ' would send none.
                replies.Add(New List(Of Byte) From {&H8B, id, &HFF, &HFE, 0, If(targetRadios.Count = 0, CByte(&H24), CByte(0)), 0})
                Dim text As String = Encoding.ASCII.GetString(Slice(data, 14))
                For Each r As Radio In targetRadios
                    For Each payload As String In Logger(r, text)
                        Dim reply As New List(Of Byte) From {&H90}
                        reply.AddRange(AddressBytes(r.Address))
                        reply.AddRange(New Byte() {&HFF, &HFE, 1})
                        reply.AddRange(Encoding.ASCII.GetBytes(payload))
                        replies.Add(reply)
                    Next
                Next
        End Select
        Return replies
    End Function

    ' The radios a frame's 64-bit address names: 000000000000FFFF is every radio.
    Private Function Targets(ByVal data() As Byte) As List(Of Radio)
        Dim address As String = BitConverter.ToString(data, 2, 8).Replace("-", "")
        If address = "000000000000FFFF" Then Return New List(Of Radio)(radios)
        Return radios.FindAll(Function(r) r.Address = address)
    End Function

    ' Status and value of an AT command: with no value it reads, with one it writes.
    Private Function AtValue(ByVal r As Radio, ByVal command As String, ByVal value() As Byte) As Byte()
        ' WR only answers with an OK status here and stores nothing. A real XBee writes its
        ' current settings to non-volatile memory on WR.
        If command = "WR" Then Return {0}
        If Not r.Values.ContainsKey(command) Then Return {2}
        If value.Length = 0 Then
            Dim result As New List(Of Byte) From {0}
            result.AddRange(r.Values(command))
            Return result.ToArray()
        End If
        If command = "DB" Then Return {3}
        ' Any value of any length is stored for any known command other than DB, with no range
        ' check. A real XBee answers an out-of-range parameter with status 3 and keeps the old
        ' value.
        r.Values(command) = value
        Return {0}
    End Function

    ' What a d-LOGGER answers to ":" and a command letter.
    Private Function Logger(ByVal r As Radio, ByVal text As String) As List(Of String)
        text = text.TrimEnd(vbCr, vbLf)
        If text.Length < 2 OrElse text(0) <> ":"c Then Return New List(Of String)
        Dim argument As String = text.Substring(2)
        Dim clock As Date = Date.Now + r.ClockOffset
        Select Case text(1)
            Case "W"c
                Return New List(Of String) From {":W"}
            Case "C"c
                Return New List(Of String) From {r.LoggerID & "-" & r.Readings.Count.ToString("0000") & "-" & r.Interval & "-" & r.Mode}
            Case "N"c
                Dim stored As New List(Of String) From {":N"}
                stored.AddRange(r.Readings)
                Return stored
            Case "E"c
                r.Readings.Clear()
                Return New List(Of String) From {"E"}
            Case "B"c
                Return New List(Of String) From {":B", " " & r.Battery}
            Case "R"c
                Return New List(Of String) From {":R", clock.ToString("yyMMdd HHmmss")}
            Case "D"c
                r.ClockOffset = Date.ParseExact(argument & clock.ToString("HHmmss"), "yyMMddHHmmss", Nothing) - Date.Now
                Return New List(Of String) From {":D"}
            Case "T"c
                r.ClockOffset = Date.ParseExact(clock.ToString("yyMMdd") & argument, "yyMMddHHmmss", Nothing) - Date.Now
                Return New List(Of String) From {":T"}
            Case "P"c
                r.Interval = argument
                Return New List(Of String) From {":P" & argument}
            Case "M"c
                r.Mode = argument
                Return New List(Of String) From {":M" & argument}
            Case "H"c
                r.Holdoff = argument
                Return New List(Of String) From {":H" & argument}
            Case "Z"c
                Return New List(Of String) From {":Z"}
        End Select
        Return New List(Of String)
    End Function

    Private Function AddressBytes(ByVal address As String) As Byte()
        Dim result(7) As Byte
        For i As Integer = 0 To 7
            result(i) = Convert.ToByte(address.Substring(2 * i, 2), 16)
        Next
        Return result
    End Function

    Private Function Slice(ByVal data() As Byte, ByVal start As Integer) As Byte()
        Dim result(Math.Max(data.Length - start, 0) - 1) As Byte
        If result.Length > 0 Then Array.Copy(data, start, result, 0, result.Length)
        Return result
    End Function

End Module
