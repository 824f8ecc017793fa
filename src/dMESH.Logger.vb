Imports System.IO
Imports System.IO.Ports
Imports System.Data.OleDb
Imports System.Text.RegularExpressions
Imports System.Net.Mail
Imports System.Windows
Imports Microsoft.VisualBasic.FileIO


Partial Public Class dMESH
    Inherits System.Windows.Forms.Form

    Dim numreadings As Integer
    Dim UserFilePath As String
    Dim useAscii As Boolean

    Public mymode As String
    Public strPayloads As String
    Public SelRadio As String

    Public objTcp As AxNetwork.Tcp
    Dim SendFirst As Integer
    Dim SendNext As Integer
    Dim SendBuffer As String

    Dim DataDL As Boolean
    Dim mysel As String

    Dim numsaved As Integer   'number of extracted readings
    Dim intReadingPos As Integer 'position in the CRLF array
    Dim intNumCRLF As Integer 'tracks the count of CRLFs
    Dim posCRLF As Integer 'tracks the character count while searching for CRLF
    Dim strReading() As String 'creates an unbounded array to store payloads

    Dim ds As DataSet
    Dim da As OleDbDataAdapter
    Dim MaxRows As Integer

    Friend WithEvents txtAddress As System.Windows.Forms.ComboBox
    Friend WithEvents lblCount As System.Windows.Forms.Label
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents lblmV As System.Windows.Forms.Label
    Friend WithEvents lblnumreadings As System.Windows.Forms.Label
    Friend WithEvents Message As System.Windows.Forms.TextBox
    Friend WithEvents chkUseSerial As System.Windows.Forms.CheckBox

    ''' <summary>
    ''' Handles one received payload according to mymode, the command last sent, so each sender must
    ''' set mymode before calling SendCommand.
    ''' </summary>
    Private Sub ParsePayload(ByVal mydata As String)
        ' Any failing step is skipped and the next line runs, so a bad number or a missing table
        ' row leaves the earlier screen values and mode unchanged.
        On Error Resume Next

        Dim mystring As String
        Dim myvalue As String
        Dim myread As Single
        Dim n As Integer

        Dim objBDD As OleDbCommandBuilder
        Dim RowFindLogger As DataRow

        Select Case mymode
            Case "W"

            Case "C"
                If InStr(mydata, "-") Then
                    mystring = mydata
                    GetHeader(mystring)
                End If

            Case "E"
                If InStr(mydata, "E") Then
                    DisplayLine(vbNewLine & "d-LOGGER data erased") 'display that control was successful
                    lblnumreadings.Text = "Number of Readings: 0" 'display that there are no readings
                    numreadings = 0
                    mymode = ""
                End If

            Case "B"
                ' A payload holding ":B" starts a new battery buffer, and later payloads are
                ' appended until the buffer holds more than six characters.
                If InStr(mydata, ":B") Then 'this captures the first payload of a multi-packet battery update
                    strPayloads = mydata
                Else
                    DataDL = False
                    strPayloads = strPayloads & mydata 'concatenate to build payload
                    If Len(strPayloads) > 6 Then
                        'now process battery value for display
                        myvalue = Trim(Mid(strPayloads, 4)) 'get rid of extra characters and spaces
                        If Not IsNumeric(myvalue) Then Exit Sub 'no reading: nothing is shown or stored
                        ' The text from the fourth character on is the raw reading; "1234" becomes
                        ' 12.34 V after the divide below.
                        myread = Convert.ToSingle(myvalue) 'make it a single data type for calculation
                        myread = myread / 100 '100 is the default volt divider on the node
                        myread = CSng(FormatNumber(myread, 2, TriState.True, TriState.True, TriState.True)) 'round answer to 2 decimal places
                        lblmV.Text = myread 'send to screen
                        DisplayLine(vbNewLine & "Battery (V): " & myread) 'send to screen

                        ' With no radio selected, the voltage is only shown and not stored.
                        If SelRadio = "" Then 'no radio was selected

                        Else
                            'update local dataset with data
                            objBDD = New OleDb.OleDbCommandBuilder(da)
                            'capture the datarow of currently selected logger
                            RowFindLogger = ds.Tables("radios").Rows.Find(SelRadio)
                            ' Rows.Find looks up the table's primary key, so an address not in the
                            ' table stores nothing. This changes only the in-memory row.
                            If Not RowFindLogger Is Nothing Then
                                'insert data if it has been captured this will update stored Battery
                                RowFindLogger.Item("Battery") = myread
                            End If

                        End If

                        mymode = ""
                        strPayloads = ""
                    End If
                End If

            Case "R"
                ' The first payload of a clock reply is ignored; the next one longer than six
                ' characters carries the date and time.
                If InStr(mydata, ":R") Then 'this checks if this is the first payload in the set

                Else 'not the first payload in the set
                    DataDL = False
                    If Len(mydata) > 6 Then
                        'use first payload to recognize what to do with data
                        mystring = mydata
                        ShowLoggerClock(mystring)
                        mymode = ""
                        strPayloads = ""
                    End If
                End If

            Case "P"
                DisplayLine(vbNewLine & My.Settings.ChosenInterval)

                ' Only 5 and 10 are shown as minutes. The value 11 is shown as one minute, 1 as
                ' one hour, and any other value as hours.
                Select Case Val(My.Settings.ChosenInterval)
                    Case 5
                        DisplayLine(vbNewLine & "d-LOG interval set at " & My.Settings.ChosenInterval & " minutes" & vbNewLine)
                    Case 10
                        DisplayLine(vbNewLine & "d-LOG interval set at " & My.Settings.ChosenInterval & " minutes" & vbNewLine)
                    Case 11
                        DisplayLine(vbNewLine & "d-LOG interval set at 01 minute" & vbNewLine)
                    Case 1
                        DisplayLine(vbNewLine & "d-LOG interval set at " & My.Settings.ChosenInterval & " hour" & vbNewLine) 'tell user
                    Case Else
                        DisplayLine(vbNewLine & "d-LOG interval set at " & My.Settings.ChosenInterval & " hours" & vbNewLine) 'tell user
                End Select

            Case "M"
                DisplayLine(vbNewLine & My.Settings.Logmode) 'tell user
            Case "H"
                DisplayLine(vbNewLine & My.Settings.ChosenHold) 'tell user
            Case "N"
                'check if we are doing a Data download
                If DataDL Then
                    'we are downloading data
                    'Check if the mydata is not an X
                    If InStr(mydata, ":N") = 0 Then

                        ' The counter is raised before storing, so the first reading lands at
                        ' index 1 and index 0 is never used.
                        intNumCRLF = intNumCRLF + 1 'increment counter
                        lblCount.Text = Str(intNumCRLF) 'display count
                        intReadingPos = intNumCRLF 'store in array
                        If ProgressBar1.Value < ProgressBar1.Maximum Then ProgressBar1.Value += 1
                        ' strReading must already be sized to hold index numreadings, or the store
                        ' fails and is skipped.
                        strReading(intReadingPos) = mydata
                        ' The timer is re-enabled on every payload, so it keeps watching for a gap
                        ' in the stream.
                        datatimer.Enabled = True
                        ' Completion fires only when the count equals numreadings exactly. With
                        ' numreadings at 0 this branch is never reached.
                        If intReadingPos = numreadings Then
                            'download complete
                            'clear the download flag
                            DataDL = False 'so it doesn't call this part again

                            'need to set the progress bar higher for larger incoming downloads
                            ProgressBar1.Value = 0
                            Me.Message.AppendText(vbNewLine & "Parsing d-LOGGER data, please wait..." & vbNewLine)
                            ' Every stored reading, from index 1, is parsed. Payloads containing "X" are skipped below.
                            For n = 1 To intReadingPos

                                'increment progress bar
                                If ProgressBar1.Value < ProgressBar1.Maximum Then ProgressBar1.Value += 1
                                If InStr(strReading(n), "X") = 0 Then 'skip payloads that contain an X
                                    SaveReading(strReading(n)) 'read the file and write to table
                                End If
                            Next 'n
                            Me.Message.AppendText("d-LOGGER DOWNLOAD COMPLETE" & vbNewLine & vbNewLine)
                            ProgressBar1.Value = 0

                            WriteLog(Date.Now.ToString & " d-LOGGER data saved to " & UserFilePath, "DOWNLOAD COMPLETE:", "d-LOGGER data download complete")

                        End If
                    End If
                End If

            Case "S"

            Case Else

        End Select

    End Sub

    Private Sub btnWake_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWake.Click
        On Error Resume Next

        ProgressBar1.Value = 0
        SendLoggerCommand("W", "W", "wake")

    End Sub

    Private Sub btnSync_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSync.Click

        'add this to properly handle both TCP

        If chkUseSerial.Checked Then
        Else
            ' Only connection state 3 lets a TCP command go out; serial mode skips this check.
            If objTcp.ConnectionState <> 3 Then
                Me.Message.Text = "Error: No TCP Connection"
                Exit Sub
            End If
        End If

        ' ParsePayload does nothing in mode "S", so the replies to the date and time commands are
        ' ignored.
        mymode = "S"

        ' The frame carries ":D" plus the date as yyMMdd, followed by CR LF.
        SendCommand(":D" & Now.ToString("yyMMdd") & vbCrLf)
        SecTimer.Enabled = True
        ' This loop pumps messages until something else clears SecTimer.Enabled. If that never
        ' happens, the handler never returns.
        Do While SecTimer.Enabled = True
            Application.DoEvents()
        Loop
        System.Threading.Thread.Sleep(1000)
        ' Now is read again after the waits, so the time sent is the time at send, not at the
        ' click.
        SendCommand(":T" & Now.ToString("HHmmss") & vbCrLf)
        SecTimer.Enabled = True
        Do While SecTimer.Enabled = True
            Application.DoEvents()
        Loop
        System.Threading.Thread.Sleep(1000)

        ' Mode "R" is set before the read command so the reply is parsed as a clock reading.
        mymode = "R" 'write to mode
        SendCommand(":R") 'send command to read date and time


    End Sub

    ''' <summary>
    ''' Builds one API frame and sends it: 7E, a length byte pair, type 10, frame id 1, eight
    ''' address bytes, FF FE, two zero bytes, the command, then the checksum.
    ''' </summary>
    Private Sub SendCommand(ByVal acommand As String)
        Dim sendbytes() As Byte
        Dim sendchars As String
        Dim strlow As String
        Dim sum As Integer
        Dim strfull As String
        Dim newlen As Integer
        Dim destaddress As String
        Dim checksum As String
        Dim j As Integer
        Dim k As Integer
        Dim i As Integer
        Dim lastbyte As Long
        Dim charval As String

        If Me.txtAddress.Text = "" Then
            'Error: must run Discovery Cycle and select an Address
            MsgBox("You must select a radio address from the dropdown list above")
            Exit Sub
        End If

        ' The first 16 characters of the dropdown entry must be hex digits forming the 64-bit
        ' address.
        destaddress = Mid(txtAddress.Text, 1, 16)
        SelRadio = destaddress 'makes the selected radio available to the rest of the code

        ' Data starts at index 17 and the checksum follows it, so a command longer than 33
        ' characters runs past index 50.
        ReDim sendbytes(50) 'this is the array that we send the bytes from

        newlen = Len(acommand)

        ' SelRadio is already replaced before this check, so picking a coordinator entry still
        ' changes it.
        If InStr(txtAddress.Text, "COORD") Then

            MsgBox("Please select a radio with a logger")
            Exit Sub
        End If

        sendbytes(0) = 126 ' the packet always starts with 7E
        sendbytes(1) = &H0 ' the number of bytes will never be more than FF
        sendbytes(3) = &H10 ' FrameType 10 TX
        sendbytes(4) = &H1 ' always 1
        strfull = ChrW(&H10) & ChrW(&H1)
        sum = &H10 + &H1

        j = 5 'start after the header
        For i = 1 To 16 Step 2
            ' A non-hex character in the address makes CByte throw. This method has no handler.
            sendbytes(j) = CByte("&H" & Mid(destaddress, i, 2))
            j = j + 1
            strfull = strfull & Chr(CInt("&H" & Mid(destaddress, i, 2)))
            sum = sum + Val("&H" & Mid(destaddress, i, 2))
        Next

        'add FF FE
        sendbytes(13) = &HFF
        sendbytes(14) = &HFE
        'now add your data to the front of the sendchar
        strfull = strfull & Chr(&HFF) & Chr(&HFE)
        sum = sum + &HFF + &HFE


        'then find out the length of the data in the acommand

        'add it to the total length
        newlen = 14 + newlen
        ' Fourteen header bytes from frame type to the zero pair, plus the command; ":R" gives 16,
        ' and the trimmed array holds 20 bytes.
        sendbytes(2) = CByte(newlen)

        sendbytes(15) = 0
        sendbytes(16) = 0
        strfull = strfull & ChrW(&H0) & ChrW(&H0)

        j = 16 'place holder for where the AT command starts
        For i = 1 To newlen - 14 'advance through the characters in the AT command

            'convert character to its ASCII value, then to its hex value
            charval = Hex(Asc(Mid(acommand, i, 1)))
            'add it to the string
            j = j + 1
            sendbytes(j) = CByte("&H" & charval)
            'add it to the send variable
            strfull = strfull & Chr(CInt("&H" & charval))
            'add its value to the checksum
            sum = sum + Val("&H" & charval)

        Next i
        'add that to checksum
        checksum = Hex(&HFF - sum)
        ' Hex of a negative difference gives a long two's-complement string. Keeping only the last
        ' two digits takes the sum modulo 256: a sum of 1A3 gives 5C.
        checksum = checksum.PadLeft(2, "0"c)

        strlow = checksum.Substring(checksum.Length() - 2)
        'add that to sendbytes and get length again
        j = j + 1
        sendbytes(j) = CByte("&H" & strlow)

        ' The array is cut to end at the checksum so the TCP loop sends no trailing zeros.
        ReDim Preserve sendbytes(j)

        sendchars = ChrW(126) & ChrW(0) & Chr(newlen) & strfull & Chr(CInt("&H" & strlow))
        'send string data
        If chkUseSerial.Checked Then
            ' Serial mode only stores the frame and its range in SendBuffer, SendFirst and
            ' SendNext; nothing is written to a port here.
            SendBuffer = sendchars
            SendFirst = 1
            SendNext = Len(sendchars)

        Else

            ' This gives the last index because the lower bound is 0.
            lastbyte = UBound(sendbytes) - LBound(sendbytes)
            For k = 0 To lastbyte
                objTcp.SendByte(sendbytes(k))
            Next

        End If

    End Sub

    Private Sub btnInterval_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInterval.Click
        'make it happen without the radio button

        If chkUseSerial.Checked Then
        Else
            If objTcp.ConnectionState <> 3 Then
                Me.Message.Text = "Error: No TCP Connection"
                Exit Sub
            End If
        End If

        My.Settings.IntervalForm = True
        dlgInterval.ShowDialog() 'open user input/display form

        If dlgInterval.DialogResult = Windows.Forms.DialogResult.Cancel Then
            'show user that canceled was clicked
            Me.Message.AppendText(vbNewLine & "d-LOGGER time interval change cancelled by user")
            Exit Sub
        End If

        Try
            DataDL = False
            If My.Settings.ChangeInt Then
                ' The flag is cleared before sending so the same change is not sent again on a
                ' later click.
                My.Settings.ChangeInt = False
                mymode = "P"
                SendCommand(":P" & (My.Settings.ChosenInterval).ToString & Chr(13)) 'send command to write
            End If

        Catch ex As Exception
            WriteLog(Date.Now.ToString & " " & ex.Message, "ERROR in Interval_Change:", "d-LOG has encountered an error while trying to change time interval")
        End Try

    End Sub

    Private Sub btnMode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMode.Click
        'make it happen without the radio button

        If chkUseSerial.Checked Then
        Else
            If objTcp.ConnectionState <> 3 Then
                Me.Message.Text = "Error: No TCP Connection"
                Exit Sub
            End If
        End If

        Try

            mymode = "R"
            SendCommand(":R")

        Catch ex As Exception
            WriteLog(Date.Now.ToString & " " & ex.Message, "ERROR in checkclock:", "d-LOG has encountered an error while trying to change time interval")
        End Try

    End Sub

    Private Sub btnExtract_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExtract.Click
        'make it happen without the radio button

        If chkUseSerial.Checked Then
        Else
            If objTcp.ConnectionState <> 3 Then
                Me.Message.Text = "Error: No TCP Connection"
                Exit Sub
            End If
        End If
        ' Counters are reset before the command goes out so the first reply is counted as reading
        ' 1.
        intReadingPos = 0 'this is used to track which payload we are on
        intNumCRLF = 0 'this is used to track how many CRLFs have been sent
        posCRLF = 0 'no CRLF found yet, set to zero
        lblCount.Text = "0"
        'write to mode tracking
        DataDL = True 'this triggers tracking of d-LOGGER payloads on data download
        mymode = "N"
        SendCommand(":N")
        datatimer.Enabled = True 'start monitoring for a break in the data stream
    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        'run Device Explorer in case users want to use it.
        Dim mypath As String
        mypath = (Environment.GetEnvironmentVariable("ProgramFiles(x86)") & "\Tibbo\DeviceExplorer\tdevexplore.exe")
        Process.Start(mypath)

    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        'run X-CTU in case users want to use it.
        Dim mypath As String
        mypath = (Environment.GetEnvironmentVariable("ProgramData") & "\Microsoft\Windows\Start Menu\Programs\Digi\X-CTU.lnk")
        Process.Start(mypath)

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        'open XBee Pro 900HP Product Manual
        Dim mypath As String
        mypath = (My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\Velvovo\dMESH\xbee_pro_900HP.pdf")
        Process.Start(mypath)

    End Sub
    ''code added to handle a coordinator value
    Private Sub SendValCoord(ByVal mysel As String, ByVal valtosend As String)


        ' Builds a local AT command frame of type 08 for the coordinator. mysel's first two
        ' characters are the AT command, and valtosend is ASCII or hex digits according to
        ' useAscii.
        Dim sendbytes() As Byte
        Dim sendchars As String
        Dim strhigh As String
        Dim strlow As String
        Dim sum As Integer
        Dim strfull As String
        Dim newlen As Integer
        Dim checksum As String
        Dim j As Integer
        Dim k As Integer
        Dim i As Integer
        Dim charval As String
        Dim intlen As Integer
        Dim myval As String
        Dim newstring As String
        Dim lastbyte As Long

        ReDim sendbytes(50) 'this is the array that we send the bytes from

        If chkUseSerial.Checked Then
        Else
            If objTcp.ConnectionState <> 3 Then
                Me.Message.AppendText(vbNewLine & "Error: No TCP Connection")
                Exit Sub
            End If
        End If

        'determine the false length of the value
        intlen = Len(valtosend)

        'check if the string is an even number of characters
        If useAscii = True Then  'we don't need to pad zeros
            myval = valtosend
        Else
            If intlen Mod 2 = 0 Then  'the value is even
                myval = valtosend
            Else 'the value is odd
                ' Hex digits are sent in pairs, so an odd count gets a leading zero: "3E8" becomes
                ' "03E8", the bytes 03 E8.
                myval = valtosend.PadLeft(intlen + 1, "0"c)
                intlen = intlen + 1 'need to increase length
            End If
        End If

        sendbytes(0) = 126 ' the packet always starts with 7E
        sendbytes(1) = &H0 ' the number of bytes will never be more than FF
        sendbytes(3) = &H8 ' FrameType 08 TX
        sendbytes(4) = &H1 ' always 1
        strfull = ChrW(&H8) & ChrW(&H1)
        sum = &H8 + &H1

        'now get the accurate length as these are non HEX values
        If useAscii = True Then
            newlen = 4 + intlen
        Else
            ' Type, frame id and the two command characters make 4. In hex mode intlen is always
            ' even here, so "03E8" gives 4 + 2 = 6.
            newlen = 4 + intlen / 2
        End If
        sendbytes(2) = CByte(newlen)

        ' These are the first two characters of the tree node text, such as "NI" in "NI - Node
        ' Identifier".
        strhigh = Hex(Asc(Mid(mysel, 1, 1)))
        strlow = Hex(Asc(Mid(mysel, 2, 1)))

        'now add your data to the front of the sendchar

        sendbytes(5) = CByte("&H" & strhigh)
        sendbytes(6) = CByte("&H" & strlow)

        strfull = strfull & Chr(CInt("&H" & strhigh)) & Chr(CInt("&H" & strlow))
        sum = sum + Val("&H" & strhigh) + Val("&H" & strlow)

        'set a counter for the byte position
        j = 6
        'this is to check if the value is an ASCII value, if so it will play itself out
        'for the entire length of the valtosend if not then we increment by two

        If useAscii = True Then

            For i = 1 To intlen

                'convert character to its ASCII value, then to its hex value
                charval = Hex(Asc(Mid(myval, i, 1)))
                'add it to the send variable
                strfull = strfull & Chr(CInt("&H" & charval))
                'add its value to the checksum
                sum = sum + Val("&H" & charval)

                j = j + 1
                sendbytes(j) = CByte("&H" & charval)
            Next

        Else

            For i = 1 To intlen Step 2

                newstring = Mid(myval, i, 2)

                'now just send the character
                strfull = strfull & Chr(CInt("&H" & newstring))
                sum = sum + Val("&H" & newstring)

                j = j + 1
                sendbytes(j) = CByte("&H" & newstring)

            Next

        End If

        'build the string
        'determine checksum
        checksum = Hex(&HFF - sum)
        checksum = checksum.PadLeft(2, "0"c)

        strlow = checksum.Substring(checksum.Length() - 2)
        'add that to sendbytes and get length again
        j = j + 1
        sendbytes(j) = CByte("&H" & strlow)

        ' The array is trimmed to end at the checksum for the same reason as in SendCommand.
        ReDim Preserve sendbytes(j)


        sendchars = ChrW(126) & ChrW(0) & Chr(newlen) & strfull & Chr(CInt("&H" & strlow))

        'send string data
        If chkUseSerial.Checked Then
            SendBuffer = sendchars
            SendFirst = 1
            SendNext = Len(sendchars)

        Else

            lastbyte = UBound(sendbytes) - LBound(sendbytes)
            For k = 0 To lastbyte
                objTcp.SendByte(sendbytes(k))
            Next

        End If

    End Sub

    Private Sub btnSetVal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetVal.Click
        Dim mystring As String
        Dim selnode As TreeNode
        Dim radioaddr As String

        Dim intlen As Integer
        Dim myval As String
        'to interact with the local database
        'identify full INode

        If chkUseSerial.Checked Then
        Else
            If objTcp.ConnectionState <> 3 Then
                Me.Message.Text = "Error: No TCP Connection"
                Exit Sub
            End If
        End If

        selnode = Me.TreeView1.SelectedNode
        If Not selnode Is Nothing Then
            mystring = selnode.Text

            ' Only nodes whose text holds "-" are specific commands; group nodes are refused.
            If mystring.Contains("-") = True Then
            Else
                MsgBox("You must select a specific command from the tree to write")
                Exit Sub

            End If
        Else
            MsgBox("You must select a command from the tree to write")
            Exit Sub

        End If
        'select the radio address
        If Me.txtAddress.Text = "" Then
            ' An empty address means the coordinator, which gets a local frame through
            ' SendValCoord.
            radioaddr = "COORD"
        Else
            radioaddr = Me.txtAddress.Text
        End If

        'identify the value to send
        If Me.txtNodetext.Text = "" Then
            MsgBox("You must enter an value to submit")
            Exit Sub
        Else
            'determine the false length of the value
            intlen = Len(Me.txtNodetext.Text)
            'check if the string is an even number of characters
            'needs to be submitted as ascii as consecutive zeros are not sent with push

            If useAscii = True Then  'we don't need to pad zeros
                myval = Me.txtNodetext.Text
            Else
                If intlen Mod 2 = 0 Then  'the value is even
                    myval = Me.txtNodetext.Text
                Else 'the value is odd
                    myval = Me.txtNodetext.Text.PadLeft(intlen + 1, "0"c)
                    intlen = intlen + 1 'need to increase length
                End If
            End If
        End If

        If Not useAscii AndAlso Not System.Text.RegularExpressions.Regex.IsMatch(myval, "^[0-9A-Fa-f]+$") Then
            MsgBox("Enter hex values only (0-9, A-F)")
            Exit Sub
        End If

        If InStr(radioaddr, "COORD") Then
            SendValCoord(mystring, myval)
        Else
            SubmitValue(mystring, myval, Mid(radioaddr, 1, 16))
        End If

    End Sub

    Private Sub btnReadVal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReadVal.Click
        Dim selnode As TreeNode
        Dim mystring As String
        Dim radioaddr As String
        Dim controlid As String

        If chkUseSerial.Checked Then
        Else
            If objTcp.ConnectionState <> 3 Then
                Me.Message.Text = "Error: No TCP Connection"
                Exit Sub
            End If
        End If

        If Me.TreeView1.SelectedNode Is Nothing Then
            MsgBox("You must select a command from the tree to read")
            Exit Sub
        Else
            selnode = Me.TreeView1.SelectedNode
            mystring = selnode.Text
            If mystring.Contains("-") = True Then
            Else
                MsgBox("You must select a specific command from the tree to read")
                Exit Sub
            End If

        End If


        'this checks if the incoming data is ASCII or number

        'this sets the screen to indicate to the user what kind of value needs to be entered
        If mystring.Contains("NI") = True Then
            ' Any text containing "NI" selects ASCII here, a broader test than the one in
            ' TreeView1_AfterSelect.
            useAscii = True
            Me.lblTextType.Text = "Enter ASCII Text:"
        Else
            useAscii = False
            Me.lblTextType.Text = "Enter Hex Values (no spaces):"
        End If

        'select the radio address
        If Me.txtAddress.Text = "" Then
            radioaddr = "COORD"
            controlid = ""
        Else
            ' radioaddr keeps the whole entry so the COORD test can see it, while controlid holds
            ' only the 16-character address.
            radioaddr = Me.txtAddress.Text
            controlid = Mid(Me.txtAddress.Text, 1, 16)
        End If
        'wipe the control value
        Me.txtNodetext.Text = ""

        If InStr(radioaddr, "COORD") Then
            SendATcommand(Mid(mystring, 1, 1) & Mid(mystring, 2, 1))
        Else
            ReadValue(mystring, controlid)
        End If

    End Sub

    Private Sub TreeView1_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView1.AfterSelect

        ' lblSelNode changes only for specific commands, so selecting a group node leaves the last
        ' command shown.
        If TreeView1.SelectedNode.Text.Contains("-") = True Then
            Me.lblSelNode.Text = TreeView1.SelectedNode.Text
        End If

        'this checks if the incoming data is ASCII or number

        'this sets the screen to indicate to the user what kind of value needs to be entered
        If TreeView1.SelectedNode.Text.Contains("NI - Node Identifier") = True Then
            ' useAscii set here also decides padding in btnSetVal_Click and SendValCoord.
            useAscii = True
            Me.lblTextType.Text = "Enter ASCII Text:"
        Else
            useAscii = False
            Me.lblTextType.Text = "Enter Hex Values (no spaces):"
        End If


    End Sub

    Private Sub AddRadioToDB(ByVal newaddress As String, ByVal newNI As String, ByVal newRtype As String)

        Dim objBDD As OleDbCommandBuilder
        Dim RowFindLogger As DataRow
        Dim RowNew As DataRow
        Dim i As Integer

        objBDD = New OleDb.OleDbCommandBuilder(da)

        'address checking utility
        If Len(newaddress) <> 16 Then
            ' Only 16-character addresses are accepted; anything else is reported and not stored.
            DisplayString(vbNewLine & "Error: Address " & newaddress & " is invalid")
            Exit Sub
        End If

        'capture the datarow of currently selected radio
        RowFindLogger = ds.Tables("radios").Rows.Find(newaddress)
        If Not RowFindLogger Is Nothing Then
            'update radio details
            ' For an existing radio, Type and Address are left as they were.
            RowFindLogger.Item("Identifier") = newNI
            RowFindLogger.Item("LastDiscover") = Now
            RowFindLogger.Item("Status") = "Active"
            ' FFFE matches the FF FE bytes placed in every frame by SendCommand.
            RowFindLogger.Item("ShortAddress") = "FFFE"
        Else
            'create a new row on the dataset, populate it with the data from the radio
            RowNew = ds.Tables("radios").NewRow
            RowNew.Item("Identifier") = newNI
            RowNew.Item("LastDiscover") = Now
            RowNew.Item("Status") = "Active"
            RowNew.Item("ShortAddress") = "FFFE"
            RowNew.Item("Type") = newRtype
            RowNew.Item("Address") = newaddress
            'add that row to the table
            ds.Tables("radios").Rows.Add(RowNew)
            ' MaxRows must stay equal to the table's row count, because it bounds the dropdown
            ' refill below.
            MaxRows = MaxRows + 1
        End If
        txtAddress.Items.Clear()
        For i = 0 To MaxRows - 1
            ' SendCommand and btnSetVal_Click take the first 16 characters of each entry as the
            ' address, so the first column must hold it.
            txtAddress.Items.Add(ds.Tables("radios").Rows(i).Item(0) & ", " & ds.Tables("radios").Rows(i).Item(1))
        Next

        LoadMapTree()

    End Sub

    Private Sub CheckRadioList(ByVal newaddress As String, ByVal newRtype As String)
        'used to update the RSSI on the radioTo DB
        Dim objBDD As OleDbCommandBuilder
        Dim RowFindLogger As DataRow

        objBDD = New OleDb.OleDbCommandBuilder(da)

        'address checking utility
        If Len(newaddress) <> 16 Then
            DisplayString(vbNewLine & "Error: Address " & newaddress & " is invalid")
            Exit Sub
        End If

        'capture the datarow of currently selected radio
        RowFindLogger = ds.Tables("radios").Rows.Find(newaddress)
        If Not RowFindLogger Is Nothing Then
            'update radio details
            'update the RSSI to the new value
            RowFindLogger.Item("Type") = newRtype
            ' The RSSI value is stored in the Type column, overwriting the radio type saved by
            ' AddRadioToDB.
            DisplayString(vbNewLine & "RSSI BROADCAST: " & newaddress & ", " & RowFindLogger.Item("Identifier") & ", RSSI: " & newRtype)

            LoadMapTree()
        Else
            ' An unknown address is only shown and is not added to the table.
            DisplayString(vbNewLine & "RSSI BROADCAST: " & newaddress & ", RSSI: " & newRtype)

        End If

    End Sub


    Private Sub OpenSensorFileToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenSensorFileToolStripMenuItem.Click

        Dim myfile As String

        ' mysel must be at least nine characters long, or Substring throws. Its last nine
        ' characters name the .txt file.
        myfile = mysel.Substring(mysel.Length - 9)
        If System.IO.File.Exists(UserFilePath & "\" & myfile & ".txt") Then
            Process.Start(UserFilePath & "\" & myfile & ".txt")
        Else
            'Error: File not found
            MsgBox("unable to find file specified")
            Exit Sub
        End If

    End Sub

    Dim LoggerID As String 'ID of the d-LOGGER last connected, which names its data file

    Private Sub dMESH_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        UserFilePath = My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\Velvovo\dMESH"
        If Not Directory.Exists(UserFilePath) Then Directory.CreateDirectory(UserFilePath)
        txtFilePath.Text = UserFilePath

        ds = New DataSet
        With ds.Tables.Add("radios").Columns
            .Add("Address")
            .Add("Identifier")
            .Add("Type")
            .Add("Status")
            .Add("LastDiscover", GetType(Date))
            .Add("ShortAddress")
            .Add("Battery", GetType(Single))
        End With
        ds.Tables("radios").PrimaryKey = New DataColumn() {ds.Tables("radios").Columns("Address")}
        MaxRows = ds.Tables("radios").Rows.Count

        objTcp = New AxNetwork.Tcp
        objTcp2 = New AxNetwork.Tcp
        BaudRate = 9600 'the radios' default
        serialPort = New SerialPort

        'commands whose values the program reads or writes
        With TreeView1.Nodes
            .Add("Addressing").Nodes.Add("NI - Node Identifier")
            .Add("Sleep Commands").Nodes.AddRange(New TreeNode() {New TreeNode("SM - Sleep Mode"), New TreeNode("SP - Sleep Period"), New TreeNode("ST - Time before Sleep")})
            .Add("Diagnostics").Nodes.Add("DB - Received Signal Strength")
        End With
        TreeView1.ExpandAll()
        btnReadVal.Enabled = True
        LoadMapTree()
    End Sub

    Private Sub DisplayLine(ByVal text As String)
        Message.AppendText(text)
    End Sub

    Private Sub DisplayString(ByVal text As String)
        DisplayLine(text)
    End Sub

    Private Sub DisplayString2(ByVal text As String)
        txtIncoming.AppendText(text)
    End Sub

    ''' <summary>
    ''' Appends heading and detail to dmesh_logfile.log and shows the user's message.
    ''' </summary>
    Public Sub WriteLog(ByVal detail As String, ByVal heading As String, ByVal usermessage As String)
        Dim logpath As String = My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\Velvovo\dMESH"
        Directory.CreateDirectory(logpath)
        File.AppendAllText(logpath & "\dmesh_logfile.log", heading & vbCrLf & detail & vbCrLf)
        lblMessage.Text = usermessage
    End Sub

    ' SecTimer ends the senders' three-second waits; the other timers are only ever stopped.
    Private Sub SecTimer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles SecTimer.Tick, SecTimer1.Tick, TimerW.Tick, wintimer.Tick, tCountdown.Tick
        CType(sender, Timer).Enabled = False
    End Sub

    ' Fires when the data stream stops before every reading has come.
    Private Sub datatimer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles datatimer.Tick
        datatimer.Enabled = False
        If DataDL Then
            DataDL = False
            mymode = ""
            ProgressBar1.Value = 0
            DisplayLine(vbNewLine & "Download stopped: " & intNumCRLF & " of " & numreadings & " readings received" & vbNewLine)
        End If
    End Sub

    Private Sub LoadMapTree()
        MapTree.Nodes.Clear()
        Dim coord As TreeNode = MapTree.Nodes.Add("Coordinator")
        For Each row As DataRow In ds.Tables("radios").Rows
            coord.Nodes.Add(CStr(row("Address")), row("Identifier") & ", " & row("Address") & ", " & row("Type") & ", " & row("Status"))
        Next
        coord.ExpandAll()
    End Sub

    Private Sub MapTree_NodeMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles MapTree.NodeMouseClick
        If e.Button = Windows.Forms.MouseButtons.Right And e.Node.Parent IsNot Nothing Then
            MapTree.SelectedNode = e.Node
            MyContextMenu.Show(MapTree, e.Location)
        End If
    End Sub

    Private Sub DeleteRadioToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DeleteRadioToolStripMenuItem.Click
        Dim i As Integer
        If MapTree.SelectedNode Is Nothing OrElse MapTree.SelectedNode.Parent Is Nothing Then Exit Sub
        ds.Tables("radios").Rows.Remove(ds.Tables("radios").Rows.Find(MapTree.SelectedNode.Name))
        MaxRows = ds.Tables("radios").Rows.Count
        txtAddress.Items.Clear()
        txtAddress.Text = ""
        For i = 0 To MaxRows - 1
            txtAddress.Items.Add(ds.Tables("radios").Rows(i).Item(0) & ", " & ds.Tables("radios").Rows(i).Item(1))
        Next
        LoadMapTree()
    End Sub

    Private Sub cmdNIbroadcast_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNIbroadcast.Click
        BroadcastCommand("", "NI")
    End Sub

    Private Sub cmdDB_rssi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDB_rssi.Click
        BroadcastCommand("", "DB")
    End Sub

    ''' <summary>
    ''' Reads the AT value named by the node's first two letters from one radio (remote frame 17).
    ''' </summary>
    Private Sub ReadValue(ByVal mysel As String, ByVal radioaddr As String)
        BroadcastCommand("", mysel, radioaddr)
    End Sub

    ''' <summary>
    ''' Writes an AT value to one radio: as ASCII when useAscii is set, as hex pairs otherwise.
    ''' </summary>
    Private Sub SubmitValue(ByVal mysel As String, ByVal valtosend As String, ByVal radioaddr As String)
        Dim hexval As String = valtosend
        If useAscii Then
            hexval = ""
            For Each c As Char In valtosend
                hexval = hexval & Hex(Asc(c)).PadLeft(2, "0"c)
            Next
        End If
        BroadcastCommand(hexval, mysel, radioaddr)
    End Sub

    ''' <summary>
    ''' Sends ":" and a command letter to the chosen d-LOGGER, with mymode set for its reply.
    ''' </summary>
    Private Sub SendLoggerCommand(ByVal newmode As String, ByVal letter As String, ByVal name As String)
        If Not chkUseSerial.Checked AndAlso objTcp.ConnectionState <> 3 Then
            Me.Message.Text = "Error: No TCP Connection"
            Exit Sub
        End If
        DataDL = False
        mymode = newmode
        SendCommand(":" & letter)
        DisplayLine(vbNewLine & "Sent " & name & " command to d-LOGGER")
    End Sub

    Private Sub btnSendC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSendC.Click
        SendLoggerCommand("C", "C", "connect")
    End Sub

    Private Sub btnErase_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnErase.Click
        SendLoggerCommand("E", "E", "erase")
    End Sub

    Private Sub btnBattery_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBattery.Click
        SendLoggerCommand("B", "B", "battery")
    End Sub

    ''' <summary>
    ''' Reads the connect reply "ID-readings-interval-mode" and readies the download.
    ''' </summary>
    Private Sub GetHeader(ByVal header As String)
        Dim fields() As String = Split(Trim(header), "-")
        LoggerID = fields(0)
        numreadings = CInt(fields(1))
        lblID.Text = "d-LOGGER ID: " & LoggerID
        lblnumreadings.Text = "Number of Readings: " & numreadings
        lblTperiod.Text = "Time Period: " & fields(2)
        lblmode.Text = "Data Mode: " & fields(3)
        ReDim strReading(numreadings)
        ProgressBar1.Value = 0
        ProgressBar1.Maximum = numreadings
        DisplayLine(vbNewLine & "Connected to d-LOGGER " & LoggerID & ", " & numreadings & " readings")
    End Sub

    ' The date format chosen on the toolbar, such as "yyyy/MM/dd".
    Private Function ChosenDateFormat() As String
        For Each item As ToolStripMenuItem In btnDateFormat.DropDownItems
            If item.Checked Then Return item.Text.Replace("YYYY", "yyyy").Replace("DD", "dd")
        Next
        Return "yyyy/MM/dd"
    End Function

    ''' <summary>
    ''' Appends one reading, "yyMMdd HHmmss value ...", to the logger's data file as date, time and
    ''' values joined by the chosen delimiter.
    ''' </summary>
    Private Sub SaveReading(ByVal reading As String)
        Dim fields() As String = Trim(reading).Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
        Dim stamp As Date
        If fields.Length < 2 OrElse Not Date.TryParseExact(fields(0) & fields(1), "yyMMddHHmmss", Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.None, stamp) Then Exit Sub
        fields(0) = stamp.ToString(ChosenDateFormat(), Globalization.CultureInfo.InvariantCulture)
        fields(1) = stamp.ToString("HH:mm:ss")
        File.AppendAllText(UserFilePath & "\" & LoggerID & ".txt", String.Join(If(TabToolStripMenuItem.Checked, vbTab, ","), fields) & vbCrLf)
        numsaved = numsaved + 1
    End Sub

    ' Shows the logger's clock, "yyMMdd HHmmss", in the chosen date format.
    Private Sub ShowLoggerClock(ByVal clock As String)
        Dim stamp As Date = Date.ParseExact(Trim(clock), "yyMMdd HHmmss", Globalization.CultureInfo.InvariantCulture)
        DisplayLine(vbNewLine & "d-LOGGER date/time: " & stamp.ToString(ChosenDateFormat() & " HH:mm:ss", Globalization.CultureInfo.InvariantCulture))
    End Sub

    Private Sub btndlogMode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btndlogMode.Click
        If Not chkUseSerial.Checked AndAlso objTcp.ConnectionState <> 3 Then
            Me.Message.Text = "Error: No TCP Connection"
            Exit Sub
        End If

        My.Settings.IntervalForm = False
        If dlgInterval.ShowDialog() = Windows.Forms.DialogResult.Cancel Then
            Me.Message.AppendText(vbNewLine & "d-LOGGER mode change cancelled by user")
            Exit Sub
        End If

        DataDL = False
        If My.Settings.ChangeMode Then
            My.Settings.ChangeMode = False
            mymode = "M"
            SendCommand(":M" & My.Settings.Logmode & Chr(13))
            SecTimer.Enabled = True
            Do While SecTimer.Enabled
                Application.DoEvents()
            Loop
        End If
        If My.Settings.ChangeHold Then
            My.Settings.ChangeHold = False
            mymode = "H"
            SendCommand(":H" & My.Settings.ChosenHold & Chr(13))
        End If
    End Sub

    Private Sub btnFilePath_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFilePath.Click
        If FolderBrowserDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            UserFilePath = FolderBrowserDialog1.SelectedPath
            txtFilePath.Text = UserFilePath
        End If
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        OpenFile(UserFilePath)
    End Sub

    ' Opens a file or folder with the system's program, and says so when it cannot.
    Private Sub OpenFile(ByVal filepath As String)
        Try
            Process.Start(filepath)
        Catch ex As Exception
            DisplayLine(vbNewLine & "Could not open " & filepath & ": " & ex.Message)
        End Try
    End Sub

    ' Each date format and delimiter item checks itself and unchecks the others of its menu.
    Private Sub MenuChoice_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles YYYYMMDDToolStripMenuItem.Click, MMDDYYYYToolStripMenuItem.Click, DDMMYYYYToolStripMenuItem.Click, CommaToolStripMenuItem.Click, TabToolStripMenuItem.Click
        For Each item As ToolStripMenuItem In CType(sender, ToolStripMenuItem).Owner.Items
            item.Checked = item Is sender
        Next
    End Sub

    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        If OpenFileDialog2.ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub
        If LoggerID = "" Then LoggerID = Path.GetFileNameWithoutExtension(OpenFileDialog2.FileName)
        numsaved = 0
        For Each line As String In File.ReadAllLines(OpenFileDialog2.FileName)
            SaveReading(line)
        Next
        DisplayLine(vbNewLine & numsaved & " readings imported to " & UserFilePath & "\" & LoggerID & ".txt")
    End Sub

    Private Sub ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click
        OpenFile(My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\Velvovo\dMESH\dmesh_logfile.log")
    End Sub

    Private Sub ToolStripButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton3.Click
        MsgBox(Me.Text, MsgBoxStyle.Information, "About")
    End Sub

    Private Sub ToolStripButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton4.Click
        Dim appPath As String = Application.StartupPath & "\VCP_driver_setup.exe"
        Try
            System.Diagnostics.Process.Start(appPath)
        Catch ex As Exception
            MsgBox("Could not find the VCP (COM) driver installer in:" & vbCrLf & appPath)
        End Try
    End Sub

End Class
