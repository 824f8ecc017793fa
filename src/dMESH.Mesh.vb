Imports System
Imports System.Threading
Imports System.IO
Imports System.IO.Ports
Imports System.Text
Imports Microsoft.Win32


Partial Public Class dMESH
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Talks to a radio mesh coordinator through API frames, over either a TCP link or a serial
    ''' port driven by the Sio calls. On TCP, objTcp carries the frames and objTcp2 carries the
    ''' gateway's text messages. Outgoing frames are written straight to objTcp, or queued in
    ''' SendBuffer for Timer1_Tick to push to the port. Incoming bytes from TimerTCP1_Tick or
    ''' Timer1_Tick go to ReadFrames, which cuts out whole frames for ParseIncoming. ParseIncoming
    ''' checks each checksum and then updates labels, the radio list and shared fields such as
    ''' ModeShouldBe and SPchanged. Steps that depend on a reply send one command and then pump
    ''' DoEvents until SecTimer.Enabled turns False, so the reply is parsed before the next step
    ''' reads its result.
    ''' </summary>
    Dim NoWait As Boolean
    ''' <summary>
    ''' Set True by btnSP10 and False by cmdSubmitSleep; it only chooses which message ParseIncoming
    ''' shows when the SP set reply comes back.
    ''' </summary>
    Private TestMode As Boolean
    ''' <summary>
    ''' Raised just before an SP value is sent; ParseIncoming clears it on the SP reply that carries
    ''' no value, so the new cycle is reported once.
    ''' </summary>
    Private SPchanged As Boolean
    ''' <summary>
    ''' Raised on each connect and cleared by the first GATEWAY_OK, so the mode query and the
    ''' enabling of cmdNIbroadcast run once per connection.
    ''' </summary>
    Private FirstOK As Boolean
    ''' <summary>
    ''' Last SM value reported by the coordinator; 0 is shown as awake and anything else as sleep,
    ''' and cmdSubmitSleep only writes settings when it is 7.
    ''' </summary>
    Public ModeShouldBe As Double
    Public OnReboot As Boolean
    Public DLdata As Boolean
    Public RadiosAwake As Boolean
    Public objTcp2 As AxNetwork.Tcp

    ''' <summary>
    ''' Zero-based: every message shows 1 + ComPort, so 0 appears as COM1.
    ''' </summary>
    Dim ComPort As Integer      ' stores current serial port in use
    Dim BaudRate As Integer     ' user's baud rate chosen in options form
    Dim OnLineFlag As Boolean   ' flag to enable or disable communication
    ''' <summary>
    ''' Holds hex text, two characters per received byte, from the last complete frame onward until
    ''' ReadFrames finds the next whole frame.
    ''' </summary>
    Dim strIncoming As String   ' incoming data is stored here
    Dim strFinishedLine As String

    Friend WithEvents txtIncoming As System.Windows.Forms.TextBox
    Friend WithEvents lbldLOGIP As System.Windows.Forms.Label
    Friend WithEvents lblPortNo As System.Windows.Forms.Label
    Friend WithEvents btnConnect As System.Windows.Forms.Button
    Friend WithEvents txtdLOGIP As System.Windows.Forms.TextBox
    Friend WithEvents TimerTCP2 As System.Windows.Forms.Timer
    Friend WithEvents cmdNIbroadcast As System.Windows.Forms.Button
    Friend WithEvents txtLog As System.Windows.Forms.RichTextBox
    Friend WithEvents chkSavelog As System.Windows.Forms.CheckBox
    Friend WithEvents OpenFileDialog3 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents txtgport As System.Windows.Forms.TextBox
    Friend WithEvents lblgateway As System.Windows.Forms.Label
    Friend WithEvents txtPortNo As System.Windows.Forms.TextBox
    Friend WithEvents btnDisconnect As System.Windows.Forms.Button
    Friend WithEvents chkShowLogfile As System.Windows.Forms.CheckBox
    Friend WithEvents cboCOMs As System.Windows.Forms.ComboBox
    Friend WithEvents btnRefresh As System.Windows.Forms.Button
    Friend WithEvents lblselcom As System.Windows.Forms.Label
    Friend WithEvents chkDisableWR As System.Windows.Forms.CheckBox
    Private WithEvents serialPort As SerialPort

#Region "TCP Functions"

    Private Sub btnConnect_Click(sender As System.Object, e As System.EventArgs) Handles btnConnect.Click
        Try
            ' Both links are dropped first so a repeated click reconnects cleanly; a non-numeric
            ' port makes CInt throw, which the Catch reports.
            objTcp.Disconnect()
            objTcp2.Disconnect()
            objTcp.Connect(txtdLOGIP.Text, CInt(txtPortNo.Text))
            ' The gateway text link is opened only when a gateway port is entered.
            If txtgport.Text <> "" Then objTcp2.Connect(txtdLOGIP.Text, CInt(txtgport.Text))
            ' Lets the next GATEWAY_OK on objTcp2 start CheckMeshMode once.
            FirstOK = True
            TimerTCP1.Enabled = True
            TimerTCP2.Enabled = True
            DisplayString2(vbCrLf & "Gateway connected at " & TimeOfDay)
        Catch ex As Exception
            DisplayString2(vbCrLf & "Gateway not connected: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Sends a local AT command (frame type 08) to the coordinator, with no value.
    ''' </summary>
    Private Sub SendATcommand(ByVal atcommand As String)
        SendValCoord(atcommand, "")
    End Sub

    ''' <summary>
    ''' Asks the coordinator for SM, SP and ST; their replies show the mesh's mode and cycle.
    ''' </summary>
    Private Sub CheckMeshMode()
        ' SP must be answered before ST, because the SP reply replaces lblmycycle's text and the
        ' ST reply appends to it.
        For Each atcommand As String In New String() {"SM", "SP", "ST"}
            SendATcommand(atcommand)
            ' SecTimer is re-armed for each command; the loop keeps timers and events running, so
            ' TimerTCP1 or Timer1 can parse the reply before the next command is sent.
            SecTimer.Enabled = True
            Do While SecTimer.Enabled
                Application.DoEvents()
            Loop
        Next
    End Sub

    ''' <summary>
    ''' Handles one whole API frame, given as hex text with its length in hex characters.
    ''' </summary>
    Private Sub ParseIncoming(ByVal hexframe As String, ByVal framelen As Integer)
        ' Indexed by the status byte; any status above 4 is clamped to the last entry.
        Dim statustext() As String = {"OK", "ERROR", "Invalid Command", "Invalid Parameter", "Tx Failure"}
        ' framelen counts hex characters, so 40 characters give a 20-byte array with indexes 0 to
        ' 19.
        Dim frame(framelen \ 2 - 1) As Byte
        Dim i, sum As Integer
        Dim atcommand, address, value, status As String

        For i = 0 To UBound(frame)
            frame(i) = Convert.ToByte(Mid(hexframe, 2 * i + 1, 2), 16)
            ' Bytes 0 to 2 are the 7E start byte and the two length bytes. The sum therefore
            ' covers the frame data plus the trailing checksum byte.
            If i >= 3 Then sum = sum + frame(i)
        Next
        If chkShowPackets.Checked Then DisplayString(vbNewLine & "RX: " & hexframe)
        ' A valid frame makes that sum end in FF. For example, data summing to 1234 hex carries
        ' checksum CB, and 1234 + CB = 12FF.
        If sum Mod 256 <> &HFF Then
            DisplayString(vbNewLine & "Error: checksum of received frame is wrong")
            Exit Sub
        End If

        ' frame(3) is the first data byte, which selects the frame type.
        Select Case frame(3)
            Case &H88 'local AT command response
                ' The command letters sit at bytes 5 and 6 and the status at byte 7. The value
                ' starts at byte 8, which is hex character 17.
                atcommand = Chr(frame(5)) & Chr(frame(6))
                status = statustext(Math.Min(frame(7), 4))
                ' framelen - 18 drops the first 16 characters and the 2 checksum characters;
                ' framelen 22 leaves a 4-character, 2-byte value.
                value = Mid(hexframe, 17, framelen - 18)
                If atcommand = "ND" And value <> "" Then
                    ' In an ND reply, the first 2 value bytes are skipped and the next 8 bytes (16
                    ' characters) are the radio address; the identifier text starts at character
                    ' 21.
                    address = Mid(value, 5, 16)
                    value = Mid(value, 21)
                    ' InStr is 1-based, so only odd positions start a byte; an even match splits
                    ' two bytes and the search moves on.
                    i = InStr(value, "00")
                    Do While i > 0 And i Mod 2 = 0 'the identifier ends at a zero byte
                        i = InStr(i + 1, value, "00")
                    Loop
                    ' For the identifier "AB" ("4142"), the zero byte is found at position 5.
                    ' HexToText then gets "4142", and the device type is read at position 11, two
                    ' bytes past the terminator.
                    Dim identifier As String = HexToText(Mid(value, 1, i - 1))
                    AddRadioToDB(address, identifier, RadioType(Mid(value, i + 6, 2)))
                    value = address & ", " & identifier
                ElseIf atcommand = "SM" And value <> "" Then
                    ' Stored for cmdSubmitSleep, which waits on an SM query and then checks this
                    ' value.
                    ModeShouldBe = Convert.ToInt32(value, 16)
                    lblmesh.Text = "Mesh mode: SM " & value & IIf(ModeShouldBe = 0, " (awake)", " (sleep)")
                ElseIf atcommand = "SP" And value <> "" Then
                    ' SP is in hundredths of a second, so "1770" (6000) shows "Sleep 60 s".
                    lblmycycle.Text = "Sleep " & Convert.ToInt32(value, 16) / 100 & " s"
                ElseIf atcommand = "ST" And value <> "" Then
                    ' ST is in milliseconds, so "1388" (5000) appends ", wake 5 s".
                    lblmycycle.Text = lblmycycle.Text & ", wake " & Convert.ToInt32(value, 16) / 1000 & " s"
                ElseIf atcommand = "SP" And SPchanged Then
                    SPchanged = False
                    If TestMode Then
                        DisplayString(vbNewLine & "TEST MODE set: radios stay awake")
                    Else
                        DisplayString(vbNewLine & "New radio cycle set")
                    End If
                End If
                ' A queried value is also copied to txtNodetext when the matching command is
                ' selected in TreeView1.
                ShowReadValue(atcommand, value)
                DisplayString(vbNewLine & "Coordinator " & atcommand & ": " & status & " " & value)

            Case &H97 'remote AT command response
                ' In a remote reply, the sender address starts at byte 5 (character 11). The
                ' command is at bytes 15–16, the status at byte 17, and the value starts at byte
                ' 18 (character 37).
                address = Mid(hexframe, 11, 16)
                atcommand = Chr(frame(15)) & Chr(frame(16))
                status = statustext(Math.Min(frame(17), 4))
                value = Mid(hexframe, 37, framelen - 38)
                If atcommand = "NI" And value <> "" Then
                    AddRadioToDB(address, HexToText(value), "")
                ElseIf atcommand = "DB" And value <> "" Then
                    ' The DB byte is shown negated, so "28" (40) becomes "-40 dBm".
                    CheckRadioList(address, "-" & Convert.ToInt32(value, 16) & " dBm")
                End If
                ShowReadValue(atcommand, value)
                DisplayString(vbNewLine & "Radio " & address & " " & atcommand & ": " & status & " " & value)

            Case &H8B 'transmit status
                ' Byte 8 of a transmit status frame is the delivery status; 0 is success, and any
                ' other code is shown in hex.
                If frame(8) = 0 Then
                    DisplayString(vbNewLine & "Delivery status: Success")
                Else
                    DisplayString(vbNewLine & "Delivery status: failed (" & Hex(frame(8)) & ")")
                End If

            Case &H90 'received packet
                ' The payload starts at byte 15 (character 31) and stops before the checksum, then
                ' goes to ParsePayload as text.
                ParsePayload(HexToText(Mid(hexframe, 31, framelen - 32)))
        End Select
    End Sub

    ' A value read for the command chosen in TreeView1 lands in txtNodetext, as text for NI.
    Private Sub ShowReadValue(ByVal atcommand As String, ByVal value As String)
        ' Only acts when the selected node's text begins with the command and " -", such as "NI -
        ' ...", and a value was read.
        If value = "" Or TreeView1.SelectedNode Is Nothing Then Exit Sub
        If Not TreeView1.SelectedNode.Text.StartsWith(atcommand & " -") Then Exit Sub
        ' NI arrives as hex bytes and is shown as text; other values stay in hex.
        If atcommand = "NI" Then value = HexToText(value)
        txtNodetext.Text = value
    End Sub

    Private Function HexToText(ByVal hexvalue As String) As String
        Dim i As Integer
        HexToText = ""
        ' Takes two characters per step, so "414243" gives "ABC"; a trailing odd character is
        ' ignored.
        For i = 1 To Len(hexvalue) - 1 Step 2
            HexToText = HexToText & Chr(CInt("&H" & Mid(hexvalue, i, 2)))
        Next
    End Function

    Private Function RadioType(ByVal devicetype As String) As String
        ' Only "00" and "01" are told apart; every other code, including an empty one, is reported
        ' as End Device.
        Select Case devicetype
            Case "00"
                Return "Coordinator"
            Case "01"
                Return "Router"
            Case Else
                Return "End Device"
        End Select
    End Function

    Private Sub Timer1_Tick(sender As System.Object, e As System.EventArgs) Handles Timer1.Tick
        Dim i, count As Integer
        ' Nothing is sent or read until cboCOMs_SelectedIndexChanged has opened a port.
        If Not OnLineFlag Then Exit Sub
        ' SendFirst and SendNext are 1-based, inclusive character positions in SendBuffer. A
        ' 20-character frame queued as 1..20 sends 20 bytes.
        If SendFirst > 0 And SendNext >= SendFirst Then
            Dim outbytes(SendNext - SendFirst) As Byte
            For i = 0 To UBound(outbytes)
                outbytes(i) = Asc(Mid(SendBuffer, SendFirst + i, 1))
            Next
            ' Moving SendFirst past SendNext empties the window, so the same frame is not sent
            ' again on the next tick.
            SendFirst = SendNext + 1
            ' A negative count is an error code, which ShowError turns into text.
            count = SioPuts(ComPort, outbytes, outbytes.Length)
            If count < 0 Then ShowError(count)
        End If
        ' Reads at most 1024 bytes per tick; anything left is picked up on later ticks.
        Dim inbytes(1023) As Byte
        count = SioGets(ComPort, inbytes, inbytes.Length)
        If count > 0 Then
            ' Trims the array to the bytes actually read, because ReadFrames walks it up to
            ' UBound.
            ReDim Preserve inbytes(count - 1)
            ReadFrames(inbytes)
        End If
    End Sub

    Private Sub ShowError(ByVal code As Integer)
        Dim reason As String
        Select Case code
            Case IE_BADID
                reason = "no such port"
            Case IE_OPEN
                reason = "the port cannot be opened"
            Case IE_NOPEN
                reason = "the port is not open"
            Case Else
                reason = "error " & code
        End Select
        ' Shows the port 1-based to match the numbers listed in cboCOMs.
        lblMessage.Text = "COM" & LTrim(Str(1 + ComPort)) & ": " & reason
        DisplayLine("[COM" & LTrim(Str(1 + ComPort)) & " error: " & reason & "]")
    End Sub

#End Region

    Private Sub DeleteSensorFileToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteSensorFileToolStripMenuItem.Click
        MsgBox("i would have deleted this file on click here")
    End Sub


#Region "TCP Buttons"
    Private Sub TimerTCP1_Tick(sender As System.Object, e As System.EventArgs) Handles TimerTCP1.Tick
        Dim strRec As String 'Received data
        'check if there is data to be received
        If objTcp.HasData Then
            ' The TCP control hands back a string. The 28591 encoding turns each character code
            ' 0–255 into the byte of the same value, so frame bytes reach ReadFrames unchanged.
            strRec = objTcp.ReceiveBytes 'retrieve any data that has been buffered
            If strRec = "" Then Exit Sub
            ReadFrames(System.Text.Encoding.GetEncoding(28591).GetBytes(strRec))
        End If
    End Sub

    ''' <summary>
    ''' Collects received bytes as hex in strIncoming and hands each whole API frame to ParseIncoming;
    ''' TimerTCP1 and Timer1 (serial) both call it.
    ''' </summary>
    Private Sub ReadFrames(ByVal bytes() As Byte)
        Dim h As String
        Dim packetlen As Integer
        Dim headerpos As Integer
        Dim lenhigh As Integer
        Dim lenlow As Integer
        Dim dataout As String
        Dim i As Long

        ' Frames are checked after each appended byte, so a frame is handed on as soon as its last
        ' byte arrives.
        For i = 0 To UBound(bytes)
            h = Hex(bytes(i))
            ' Hex gives "A" for 0A, so padding keeps every byte at two characters and positions
            ' byte-aligned.
            h = h.PadLeft(2, "0")

            'add hex data to strIncoming
            strIncoming = strIncoming & h

            'packet found when strIncoming = xx7Eyyyy... etc.

            'get the pointer of the header (7E) in strIncoming, at the start of a byte
            headerpos = InStr(strIncoming, "7E")
            ' An even position means the "7E" straddles two bytes, such as "27" followed by "E5",
            ' so the search continues.
            Do While headerpos > 0 AndAlso headerpos Mod 2 = 0
                headerpos = InStr(headerpos + 1, strIncoming, "7E")
            Loop

            'make sure there are enough bytes to read the packet length from strIncoming
            If headerpos > 0 AndAlso Len(strIncoming) - headerpos > 4 Then
                'get 2 byte packet length (next 4 hex characters after the header "7E")
                lenhigh = Convert.ToInt32(Mid(strIncoming, headerpos + 2, 2), 16)
                lenlow = Convert.ToInt32(Mid(strIncoming, headerpos + 4, 2), 16)
                ' For 7E 00 10, the length is 16 data bytes; adding the start, two length and
                ' checksum bytes gives 20 bytes, or 40 hex characters.
                packetlen = ((lenhigh * 256) + lenlow + 4) * 2 'number of hex characters (data + 4 framing bytes)

                'make sure the full packet is present in strIncoming
                If packetlen <= Len(strIncoming) - headerpos + 2 Then
                    ' Both sides of the test are even here, so it is met only once every character
                    ' of the frame has arrived.
                    dataout = Mid(strIncoming, headerpos, packetlen) ' read the message from the header on
                    ' packetlen should be the length of the complete packet
                    datatimer.Enabled = False
                    ' Drops the frame and anything before its header; the rest waits for more
                    ' bytes.
                    strIncoming = Mid(strIncoming, packetlen + headerpos)
                    ParseIncoming(dataout, packetlen) 'send the ascii data message to ParseIncoming()
                End If
            End If

        Next

    End Sub


    Private Sub TimerTCP2_Tick(sender As System.Object, e As System.EventArgs) Handles TimerTCP2.Tick
        Dim strRec As String 'Received data

        If objTcp2.HasData Then
            ' Gateway messages are handled as text, not as API frames.
            strRec = objTcp2.ReceiveString
            If chkSavelog.Checked Then
                Dim file As System.IO.StreamWriter
                ' Each message is appended, with a timestamp, to a log file in UserFilePath while
                ' chkSavelog is checked.
                file = New System.IO.StreamWriter(UserFilePath & "\dMESH_gateway_logfile.txt", True)
                file.WriteLine(Now & " - " & strRec)
                file.Close()
            End If
            ' The first OK after a connect enables cmdNIbroadcast and queries the mesh mode. Later
            ' OKs only show a timestamped line.
            If InStr(strRec, "GATEWAY_OK") Then
                If FirstOK Then
                    FirstOK = False
                    cmdNIbroadcast.Enabled = True
                    OnReboot = True
                    CheckMeshMode()
                End If
                DisplayString2(vbCrLf & strRec & " " & TimeOfDay)
            ElseIf InStr(strRec, "GATEWAY_BUSY") Then
                DisplayString2(vbCrLf & strRec & " " & TimeOfDay)
            Else
                DisplayString2(vbCrLf & strRec)
            End If
        End If
    End Sub


    Private Sub cmdND_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdND.Click
        If Not chkUseSerial.Checked Then
            ' The TCP check is skipped in serial mode; only ConnectionState 3 is taken as
            ' connected.
            If Not objTcp.ConnectionState = 3 Then
                Message.Text = "Error: No TCP Connection"
                Exit Sub
            End If
        End If
        ' ND is refused while DataDL is set, so its replies do not mix with a download.
        If DataDL Then
            lblMessage.Text = "Please wait for data to finish downloading..."
            Exit Sub
        End If
        SendATcommand("ND")
    End Sub

    Private Sub cmdCheckSS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCheckSS.Click
        If chkUseSerial.Checked Then
        Else
            If Not objTcp.ConnectionState = 3 Then
                Message.Text = "Error: No TCP Connection"
                Exit Sub
            End If
        End If
        ' useAscii and OnReboot are set before querying, the same way as the GATEWAY_OK path does
        ' for OnReboot.
        useAscii = False
        OnReboot = True
        CheckMeshMode()
    End Sub

    Private Sub cmdRedeploy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' This sends to the gateway link, objTcp2, not to the frame link.
        If Not objTcp2.ConnectionState = 3 Then
            Message.Text = "Error: No TCP Connection"
            Exit Sub
        End If
        objTcp2.SendString("REDEPLOY_NOW")
    End Sub

    Private Sub cmdSubmitSleep_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSubmitSleep.Click
        Dim SleepTime As Single, WakeTime As Single
        Dim SPtime As Single, STtime As Single
        Dim strSP As String, strST As String
        If Not chkUseSerial.Checked Then
            If Not objTcp.ConnectionState = 3 Then
                Message.Text = "Error: No TCP Connection"
                Exit Sub
            End If
        End If
        If RadiosAwake Then
        End If
        ' A Cancel result stops the change before anything is sent to the coordinator.
        dlgSleepPeriod.ShowDialog()

        If dlgSleepPeriod.DialogResult = Windows.Forms.DialogResult.Cancel Then
            Message.AppendText(vbCrLf & "d-MESH cycle change cancelled by user")
            Exit Sub
        End If

        ' Clears TestMode, so the SP reply reports a new cycle instead of test mode.
        TestMode = False
        Message.AppendText(vbCrLf & "SETTING NEW CYCLIC SLEEP TIME...")
        ' An unlisted sleep choice aborts the change.
        Select Case dlgSleepPeriod.cboSleep.Text
            Case "1 min"
                SleepTime = 60
            Case "90 sec"
                SleepTime = 90
            Case "2 min"
                SleepTime = 120
            Case "3 min"
                SleepTime = 180
            Case "4 min"
                SleepTime = 240
            Case "5 min"
                SleepTime = 300
            Case "10 min"
                SleepTime = 600
            Case "15 min"
                SleepTime = 900
            Case "20 min"
                SleepTime = 1200
            Case "30 min"
                SleepTime = 1800
            Case "1 hour"
                SleepTime = 3600
            Case "2 hours"
                SleepTime = 7200
            Case "4 hours"
                SleepTime = 14400
            Case Else
                Message.AppendText(vbCrLf & "There was an error trying to change sleep period. Please try again")
                Exit Sub
        End Select
        ' An unlisted wake choice leaves WakeTime at 0, which sends ST as "0".
        Select Case dlgSleepPeriod.cboWake.Text
            Case "2 sec"
                WakeTime = 2
            Case "3 sec"
                WakeTime = 3
            Case "4 sec"
                WakeTime = 4
            Case "5 sec"
                WakeTime = 5
            Case "6 sec"
                WakeTime = 6
            Case "7 sec"
                WakeTime = 7
            Case "8 sec"
                WakeTime = 8
            Case "9 sec"
                WakeTime = 9
            Case "10 sec"
                WakeTime = 10
            Case "15 sec"
                WakeTime = 15
            Case "20 sec"
                WakeTime = 20
            Case "1 min"
                WakeTime = 60
            Case "2 min"
                WakeTime = 120
            Case "3 min"
                WakeTime = 180
            Case "4 min"
                WakeTime = 240
        End Select


        ' SP holds only the asleep part of the cycle. For 5 min sleep and 5 sec wake, SP = 295 *
        ' 100 = 29500 ("733C") and ST = 5000 ("1388").
        SPtime = SleepTime - WakeTime
        If SPtime <= 0 Then
            MsgBox("Wake Time cannot be greater than Sleep time")
            Exit Sub
        End If
        SPtime = SPtime * 100
        strSP = Hex(SPtime)

        STtime = WakeTime * 1000

        strST = Hex(STtime)

        ' ST is sent first and answered before SP is sent; the SP reply then reports the change
        ' through SPchanged.
        SendValCoord("ST", strST)
        SecTimer.Enabled = True
        Do While SecTimer.Enabled
            Application.DoEvents()
        Loop
        SPchanged = True
        SendValCoord("SP", strSP)
        ' Unless writing is disabled, SM is queried so ModeShouldBe is fresh before deciding on
        ' WR.
        If Not chkDisableWR.Checked Then
            SecTimer.Enabled = True
            Do While SecTimer.Enabled
                Application.DoEvents()
            Loop
            SendATcommand("SM")
            SecTimer.Enabled = True
            Do While SecTimer.Enabled
                Application.DoEvents()
            Loop
            ' WR is sent only when the SM reply just parsed gave 7; otherwise the user is told to
            ' sleep the mesh first.
            If ModeShouldBe = 7 Then
                Message.AppendText(vbCrLf & "Sending WR (Write All) command to Coordinator")
                SendATcommand("WR")
            Else
                MsgBox("Coordinator must be in sleep support mode (07) in order to Write All settings" & vbCrLf &
                       "Please sleep mesh and try again")
                Exit Sub
            End If
        End If
    End Sub

    Private Sub cmdSaveAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSaveAll.Click
        ' Sends WR to the coordinator without the SM check that cmdSubmitSleep makes.
        SendATcommand("WR")
    End Sub


    ''' <summary>
    ''' Builds an addressed command frame for the given 8-byte address, broadcast by default. It
    ''' then sends it over TCP or queues it for Timer1_Tick.
    ''' </summary>
    Private Sub BroadcastCommand(ByVal hexvalue As String, ByVal mycommand As String, Optional ByVal bcastaddr As String = "000000000000FFFF")
        Dim mystring, frame, byte1, byte2, thebytes, csum, paddedvalue As String
        Dim strlen, framelen, sum As Integer
        strlen = Len(hexvalue)
        ' An odd-length value is padded on the left, so "ABC" is sent as the two bytes 0A and BC.
        If strlen Mod 2 = 0 Then
            paddedvalue = hexvalue
        Else
            paddedvalue = hexvalue.PadLeft(strlen + 1, "0")
            strlen = strlen + 1
        End If
        ' sum tracks every data byte as it is appended, for the checksum.
        mystring = Chr(&H17) & Chr(&H1)
        sum = &H17 + &H1 'initializes checksum sum
        Dim i As Integer
        ' Converts the 16-character address into 8 bytes.
        For i = 1 To 16 Step 2
            mystring = mystring & Chr(CInt("&H" & Mid(bcastaddr, i, 2)))
            sum = sum + Val("&H" & Mid(bcastaddr, i, 2))
        Next
        ' The bytes FF FE follow the address, and then the option byte 02.
        mystring = mystring & Chr(255) & Chr(254)
        sum = sum + 255 + 254

        mystring = mystring & Chr(&H2)
        sum = sum + 2
        ' The fixed part is 2 + 8 + 2 + 1 + 2 = 15 bytes: type and id, address, FF FE, option, and
        ' command. A 2-byte value gives 17.
        framelen = 15 + strlen / 2 'frame length: fixed part plus the value bytes
        ' The two command letters are sent as their character codes, for example "WR" as 57 52.
        byte1 = Hex(Asc(Mid(mycommand, 1, 1)))
        byte2 = Hex(Asc(Mid(mycommand, 2, 1)))
        mystring = mystring & Chr(CInt("&H" & byte1)) & Chr(CInt("&H" & byte2))
        sum = sum + Val("&H" & byte1) + Val("&H" & byte2)
        For i = 1 To strlen Step 2
            thebytes = Mid(paddedvalue, i, 2)
            mystring = mystring & Chr(CInt("&H" & thebytes))
            sum = sum + Val("&H" & thebytes)
        Next
        ' 255 - sum is usually negative, and Hex then gives a two's-complement string. Keeping the
        ' last two digits yields FF minus the sum's low byte: a sum of 3A5 gives "FFFFFD5A", and
        ' the result is "5A".
        csum = Hex(255 - sum)
        csum = csum.PadLeft(2, "0")
        csum = csum.Substring(csum.Length - 2)
        ' The high length byte is always 00, so the frame length fits in one byte.
        frame = Chr(&H7E) & Chr(&H0) & Chr(framelen) & mystring & Chr(CInt("&H" & csum))
        ' In serial mode the frame is left in SendBuffer as positions 1..Len for Timer1_Tick to
        ' send.
        If chkUseSerial.Checked Then
            SendBuffer = frame
            SendFirst = 1
            SendNext = Len(frame)
        Else
            objTcp.SendBytes(frame)
        End If
    End Sub

    Private Sub btnBroadcastWR_Click(sender As System.Object, e As System.EventArgs) Handles btnBroadcastWR.Click
        BroadcastCommand("", "WR")
    End Sub

    Private Sub btnBroadcast_Click(sender As System.Object, e As System.EventArgs) Handles btnBroadcast.Click
        BroadcastCommand("", "%V")
    End Sub

    Private Sub cmdInitialize_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdInitialize.Click
        If Not chkUseSerial.Checked Then
            If Not objTcp.ConnectionState = 3 Then
                Message.Text = "Error: No TCP Connection"
                Exit Sub
            End If
            ' The length bytes 00 10 give 16 data bytes; adding 4 framing bytes gives 20, which
            ' matches indexes 0–19.
            Dim frame(19) As Byte
            Dim m As Integer
            frame(0) = &H7E
            frame(1) = &H0
            frame(2) = &H10
            frame(3) = &H10
            frame(4) = &H1
            frame(5) = &H0
            frame(6) = &H0
            frame(7) = &H0
            frame(8) = &H0
            frame(9) = &H0
            frame(10) = &H0
            frame(11) = &HFF
            frame(12) = &HFF
            frame(13) = &HFF
            frame(14) = &HFE
            frame(15) = &H0
            frame(16) = &H0
            frame(17) = &H3A
            frame(18) = &H5A
            frame(19) = &H5F
            ' Each byte goes out through its own SendByte call.
            For m = 0 To 19
                objTcp.SendByte(frame(m))
            Next
        Else
            Dim outstring As String
            ' The serial branch queues the same 20 bytes as characters for Timer1_Tick.
            outstring = Chr(&H7E) & Chr(&H0) & Chr(&H10) & Chr(&H10) & Chr(&H1) & Chr(0) & Chr(0) & Chr(0) & Chr(0) &
                Chr(0) & Chr(0) & Chr(255) & Chr(255) & Chr(255) & Chr(254) &
                Chr(0) & Chr(0) & Chr(&H3A) & Chr(&H5A) & Chr(&H5F)
            SendBuffer = outstring
            SendFirst = 1
            SendNext = Len(outstring)
        End If
    End Sub

    Private Sub cmdViewLogfiles_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            System.Diagnostics.Process.Start(UserFilePath & "\tibbolog.txt")

        Catch ex As Exception
            DisplayString("" & vbCrLf & "Tibbo log file not found")

        End Try
    End Sub


    Private Sub cmdXctu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' Expects a shortcut under the all-users Start Menu folder named by ProgramData.
        Dim basePF As String = Environment.GetEnvironmentVariable("ProgramData")
        Dim appPath = basePF & "\Microsoft\Windows\Start Menu\Programs\Digi\X-CTU.lnk"
        Try
            System.Diagnostics.Process.Start(appPath)
        Catch ex As Exception
            MsgBox("Could not find X-CTU software in the default location" & vbCrLf & _
                   "Please install or manually browse to program")
        End Try
    End Sub

    Private Sub cmdDevExplorer_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        ' A right-click stores a chosen program path in My.Settings.devpath and launches nothing.
        If e.Button = Windows.Forms.MouseButtons.Right Then
            If OpenFileDialog3.ShowDialog <> Windows.Forms.DialogResult.Cancel Then
                My.Settings.devpath = OpenFileDialog3.FileName
                My.Settings.Save()
            End If
            Exit Sub
        End If

        Dim appPath As String
        ' The value "default" means no path has been chosen yet, so the standard location under
        ' ProgramFiles(x86) is used.
        If My.Settings.devpath = "default" Then
            Dim basePF As String = Environment.GetEnvironmentVariable("ProgramFiles(x86)")
            appPath = basePF & "\Tibbo\DeviceExplorer\tdevexplore.exe"
            Try
                System.Diagnostics.Process.Start(appPath)
            Catch ex As Exception
                MsgBox("Could not find Device Explorer software in:" & vbCrLf & _
                       appPath & vbCrLf & _
                       "Please install or manually browse to program" & vbCrLf & _
                       ex.Message)
            End Try
        Else
            appPath = My.Settings.devpath
            Try
                System.Diagnostics.Process.Start(appPath)
            Catch ex As Exception
                MsgBox("Could not find Device Explorer software in:" & vbCrLf & _
                       appPath & vbCrLf & _
                       "Please install or manually browse to program" & vbCrLf & _
                       ex.Message)
            End Try
        End If


    End Sub



    Private Sub btnDisconnect_Click(sender As System.Object, e As System.EventArgs) Handles btnDisconnect.Click
        ' Each link is paused and closed only if its ConnectionState is 3.
        If objTcp.ConnectionState = 3 Then
            objTcp.Sleep(100)
            objTcp.Disconnect()
        End If
        If objTcp2.ConnectionState = 3 Then
            objTcp2.Sleep(100)
            objTcp2.Disconnect()
        End If
        txtIncoming.AppendText(vbCrLf & "TCP port closed at " & TimeOfDay & vbCrLf)
    End Sub
#End Region

    Private Sub Label7_DoubleClick(sender As System.Object, e As System.EventArgs)
    End Sub

    Private Sub chkShowLogfile_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkShowLogfile.CheckedChanged
        ' Any error while reading the log file is skipped, and txtLog is left as it was.
        On Error Resume Next
        If Me.chkShowLogfile.Checked Then
            Dim lfpath As String
            lfpath = My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\Velvovo\dMESH\dmesh_logfile.log"
            If File.Exists(lfpath) Then
                Me.txtLog.Text = File.ReadAllText(lfpath)
                Me.txtLog.Visible = True
            End If


            Exit Sub
        Else
            Me.txtLog.Visible = False
        End If
    End Sub


    Private Sub chkUseSerial_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkUseSerial.CheckedChanged
        Dim result As Integer
        ' Serial mode hides the TCP address and port controls and stops both TCP read timers.
        If chkUseSerial.Checked Then
            ''''''''''''SERIAL''''''''''''''''''''
            lblselcom.Visible = True
            cboCOMs.Visible = True
            btnRefresh.Visible = True
            lbldLOGIP.Visible = False
            txtdLOGIP.Visible = False
            lblPortNo.Visible = False
            txtPortNo.Visible = False
            lblgateway.Visible = False
            txtgport.Visible = False
            btnConnect.Visible = False
            btnDisconnect.Visible = False
            TimerTCP1.Enabled = False
            TimerTCP2.Enabled = False


            Dim TestPort, NumberOfPorts As Integer
            cboCOMs.Items.Clear()
            ' Each COM index from 0 to 255 is probed with SioReset. Free ones are listed 1-based
            ' and released at once with SioDone.
            For TestPort = 0 To 255 'Find all valid ports on this computer
                result = SioReset(TestPort, 512, 512) 'try to initialize each port
                If result < 0 Then
                Else 'port is available 
                    NumberOfPorts = NumberOfPorts + 1
                    cboCOMs.Items.Add(1 + TestPort)
                    result = SioDone(TestPort)
                End If
            Next

            DisplayLine(Str(NumberOfPorts) & " COM port(s) found")

        Else
            lblselcom.Visible = False
            cboCOMs.Visible = False
            btnRefresh.Visible = False
            ''''''''''''''''''''''''''''''''''''''''''
            lbldLOGIP.Visible = True
            txtdLOGIP.Visible = True
            lblPortNo.Visible = True
            txtPortNo.Visible = True
            lblgateway.Visible = True
            txtgport.Visible = True
            btnConnect.Visible = True
            btnDisconnect.Visible = True
            txtIncoming.Text = ""
            ' Switching back to TCP stops the serial timer, so serial reads stop.
            Timer1.Enabled = False
            lblMessage.Text = ""
        End If
    End Sub

    Private Sub cboCOMs_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboCOMs.SelectedIndexChanged
        ' Choosing a port stops the TCP timers, so only the serial link feeds ReadFrames.
        TimerTCP1.Enabled = False
        TimerTCP2.Enabled = False

        Dim result As Integer
        ' Any port already in use is closed first, after a 300 ms pause.
        If OnLineFlag Then 'if already online
            OnLineFlag = False 'set offline
            result = SioSleep(300)
            result = SioDone(ComPort)
            DisplayLine("[COM" & LTrim(Str(1 + ComPort)) & " offline]")
        End If
        ' The list shows 1-based numbers, so choosing "3" opens index 2.
        ComPort = CInt(Val(cboCOMs.Text) - 1) 'Which COM port do we use?
        ' Clears partial hex from the previous link, so no stale bytes join the next frame.
        strIncoming = Nothing  ' reset the pointer for incoming data
        Message.Clear()
        Dim InSize, OutSize As Integer
        InSize = 1024
        OutSize = 1024
        ' If the port fails to open, the error is shown and OnLineFlag stays False, so Timer1 does
        ' nothing.
        result = SioReset(ComPort, InSize, OutSize)
        If result < 0 Then
            ShowError(result)
            Exit Sub
        End If
        ' BaudRate is used as it is; this file does not assign it.
        result = SioBaud(ComPort, BaudRate)
        result = SioDTR(ComPort, 83)
        result = SioRTS(ComPort, 83)

        result = SioParms(ComPort, 0, 0, 8)

        ' Enables Timer1_Tick's send and receive work, then queries the mesh mode over the new
        ' port.
        OnLineFlag = True ' set online
        lblMessage.Text = "COM" & LTrim(Str(1 + ComPort)) & " open"
        Message.Focus()   ' give the message box the focus
        DisplayLine("[COM" & LTrim(Str(1 + ComPort)) & " open]")
        CheckMeshMode()
    End Sub

    Private Sub btnRefresh_Click(sender As System.Object, e As System.EventArgs) Handles btnRefresh.Click
        Dim result As Integer
        Try
            ' Closes the SerialPort component too, so the port rescan is not blocked by it.
            If serialPort.IsOpen Then
                serialPort.Close()
            End If
            Dim TestPort, NumberOfPorts As Integer
            ' NoWait is set and TimerW is stopped before the port is taken offline.
            NoWait = True
            TimerW.Enabled = False
            cboCOMs.Items.Clear()
            cboCOMs.Text = ""
            OnLineFlag = False
            result = SioSleep(300)
            result = SioDone(ComPort)
            DisplayLine("[COM" & LTrim(Str(1 + ComPort)) & " offline]")
            ' Rescans all ports the same way chkUseSerial_CheckedChanged does.
            For TestPort = 0 To 255  'Find all valid ports on this computer
                result = SioReset(TestPort, 512, 512) 'try to initialize each port
                If result < 0 Then
                Else 'port is available 
                    NumberOfPorts = NumberOfPorts + 1
                    cboCOMs.Items.Add(1 + TestPort)
                    result = SioDone(TestPort)
                End If
            Next

            DisplayLine(Str(NumberOfPorts) & " port(s) found")
            ' Discards partial input, so the next port starts with an empty buffer.
            strIncoming = Nothing  ' reset the pointer for incoming data
            strFinishedLine = Nothing
        Catch ex As Exception
            Me.WriteLog(Date.Now.ToString & " " & ex.Message, "ERROR in Refresh_Button_Click:", "d-LOG has encountered an error, check Logfile for details")
        End Try

    End Sub
    Private Sub btnSP10_Click(sender As System.Object, e As System.EventArgs) Handles btnSP10.Click
        ' TestMode makes the SP reply report test mode. ST is answered first, then SP is sent with
        ' SPchanged raised, in the same order as cmdSubmitSleep.
        TestMode = True
        SendValCoord("ST", "EA56")
        SecTimer.Enabled = True
        Do While SecTimer.Enabled
            Application.DoEvents()
        Loop
        SPchanged = True
        SendValCoord("SP", "10")
        Message.AppendText(vbCrLf & "WARNING: Radios should not be left in wake mode due to high battery drain")
    End Sub

End Class
