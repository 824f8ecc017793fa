' Stand-in for the AxNetwork Tcp object (the network component the program drives for its gateway
' connections), written over System.Net.Sockets with only the members the program calls.

Namespace AxNetwork

    Public Class Tcp
        Private client As TcpClient
        Private pending As String = ""

        Public Sub Connect(ByVal host As String, ByVal port As Integer)
            client = New TcpClient()
            client.Connect(host, port)
        End Sub

        Public Sub Disconnect()
            If client IsNot Nothing Then client.Close()
            client = Nothing
        End Sub

        ' 3 while connected, 0 otherwise.
        Public ReadOnly Property ConnectionState As Integer
            Get
                If client IsNot Nothing AndAlso client.Connected Then Return 3
                Return 0
            End Get
        End Property

        Public ReadOnly Property HasData As Boolean
            Get
                Return pending <> "" OrElse (ConnectionState = 3 AndAlso client.Available > 0)
            End Get
        End Property

        ' Everything received so far, one character a byte (code page 28591).
        Public Function ReceiveBytes() As String
            Dim text As String = pending & ReadAvailable()
            pending = ""
            Return text
        End Function

        ' One received line, without its line end.
        Public Function ReceiveString() As String
            pending &= ReadAvailable()
            Dim lineEnd As Integer = pending.IndexOf(vbLf)
            If lineEnd < 0 Then lineEnd = pending.Length
            Dim line As String = pending.Substring(0, lineEnd)
            pending = pending.Substring(Math.Min(lineEnd + 1, pending.Length))
            Return line.TrimEnd(vbCr)
        End Function

        Public Sub SendByte(ByVal value As Byte)
            client.GetStream().WriteByte(value)
        End Sub

        ' Text built with Chr() goes back to its bytes with Asc().
        Public Sub SendBytes(ByVal text As String)
            Dim data(text.Length - 1) As Byte
            For i As Integer = 0 To text.Length - 1
                data(i) = CByte(Asc(text(i)))
            Next
            client.GetStream().Write(data, 0, data.Length)
        End Sub

        Public Sub SendString(ByVal text As String)
            SendBytes(text)
        End Sub

        Public Sub Sleep(ByVal milliseconds As Integer)
            Threading.Thread.Sleep(milliseconds)
        End Sub

        Private Function ReadAvailable() As String
            If ConnectionState <> 3 OrElse client.Available = 0 Then Return ""
            Dim data(client.Available - 1) As Byte
            Dim count As Integer = client.GetStream().Read(data, 0, data.Length)
            Return Text.Encoding.GetEncoding(28591).GetString(data, 0, count)
        End Function
    End Class

End Namespace
