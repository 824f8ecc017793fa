' Stand-in for the serial communications library whose Sio functions the program calls.
' Port n is COM(n+1), the device /dev/ttyS<n>, opened as a FileStream with a reader thread
' (Mono's SerialPort cannot open a pseudo-terminal). Errors come back as negative numbers.

Public Module SerialLibrary

    Public Const IE_BADID As Integer = -1   ' no such port
    Public Const IE_OPEN As Integer = -2    ' the port cannot be opened
    Public Const IE_NOPEN As Integer = -3   ' the port is not open

    ' A device, once opened, stays open with its reader thread; SioDone only stops passing its data on,
    ' so that a port closed and opened again never has two readers.
    Private ReadOnly devices As New Dictionary(Of Integer, FileStream)
    Private ReadOnly received As New Dictionary(Of Integer, Queue(Of Byte))   ' the ports now open

    Public Function SioReset(ByVal port As Integer, ByVal inQueue As Integer, ByVal outQueue As Integer) As Integer
        Dim device As String = "/dev/ttyS" & port
        If Not File.Exists(device) Then Return IE_BADID
        SyncLock devices
            If Not devices.ContainsKey(port) Then
                Dim stream As FileStream
                Try
                    stream = New FileStream(device, FileMode.Open, FileAccess.ReadWrite, FileShare.ReadWrite, 1)
                Catch ex As Exception
                    Return IE_OPEN
                End Try
                devices(port) = stream
                Dim reader As New Threading.Thread(Sub() ReadPort(port, stream))
                reader.IsBackground = True
                reader.Start()
            End If
            received(port) = New Queue(Of Byte)
        End SyncLock
        Return 0
    End Function

    Public Function SioDone(ByVal port As Integer) As Integer
        SyncLock devices
            If Not received.Remove(port) Then Return IE_NOPEN
        End SyncLock
        Return 0
    End Function

    Public Function SioBaud(ByVal port As Integer, ByVal baud As Integer) As Integer
        Return IsOpen(port)
    End Function

    ' 83 ("S") sets the line.
    Public Function SioDTR(ByVal port As Integer, ByVal command As Integer) As Integer
        Return IsOpen(port)
    End Function

    Public Function SioRTS(ByVal port As Integer, ByVal command As Integer) As Integer
        Return IsOpen(port)
    End Function

    Public Function SioParms(ByVal port As Integer, ByVal parity As Integer, ByVal stopBits As Integer, ByVal dataBits As Integer) As Integer
        Return IsOpen(port)
    End Function

    Public Function SioSleep(ByVal milliseconds As Integer) As Integer
        Threading.Thread.Sleep(milliseconds)
        Return 0
    End Function

    ' Writes size bytes of buffer; returns the count written.
    Public Function SioPuts(ByVal port As Integer, ByVal buffer() As Byte, ByVal size As Integer) As Integer
        If IsOpen(port) < 0 Then Return IE_NOPEN
        devices(port).Write(buffer, 0, size)
        devices(port).Flush()
        Return size
    End Function

    ' Moves up to size received bytes into buffer; returns the count moved.
    Public Function SioGets(ByVal port As Integer, ByVal buffer() As Byte, ByVal size As Integer) As Integer
        Dim count As Integer
        SyncLock devices
            If Not received.ContainsKey(port) Then Return IE_NOPEN
            Do While count < size AndAlso received(port).Count > 0
                buffer(count) = received(port).Dequeue()
                count += 1
            Loop
        End SyncLock
        Return count
    End Function

    Private Function IsOpen(ByVal port As Integer) As Integer
        SyncLock devices
            If received.ContainsKey(port) Then Return 0
        End SyncLock
        Return IE_NOPEN
    End Function

    Private Sub ReadPort(ByVal port As Integer, ByVal stream As FileStream)
        Dim data(255) As Byte
        Try
            Do
                Dim count As Integer = stream.Read(data, 0, data.Length)
                If count <= 0 Then Exit Do
                SyncLock devices
                    If received.ContainsKey(port) Then
                        For i As Integer = 0 To count - 1
                            received(port).Enqueue(data(i))
                        Next
                    End If
                End SyncLock
            Loop
        Catch ex As Exception
        End Try
        SyncLock devices 'the device went away: the next SioReset opens it anew
            If devices.ContainsKey(port) AndAlso devices(port) Is stream Then devices.Remove(port)
        End SyncLock
    End Sub

End Module
