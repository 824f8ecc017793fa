''' <summary>
''' Drives the d-LOG tab of the dMESH form end to end. Each test opens the form against a
''' GatewayStandIn process, or in the last test a TcpListener of its own, selects the first
''' discovered logger, clicks a button, and pumps messages with WaitFor until the expected text
''' appears in Message, a label or a file. ConnectLogger is the shared step that reads the logger's
''' header into the labels. Several tests repeat it after a change so the change is confirmed by a
''' fresh read. Dialogs that a click opens modally are answered in advance with Answer.
''' </summary>
Public Class DLogTests

    ''' <summary>
    ''' The address of the first radio in the discovered list, so it is the logger that Connected
    ''' selects with SelectedIndex 0.
    ''' </summary>
    Private Const Logger1 As String = "0013A20040A1B201"

    ' The main form connected to the stand-in, with the first logger chosen.
    Private Shared Function Connected(ByVal gateway As GatewayStandIn) As dMESH
        Connected = Discovered(gateway)
        ' Assigning to the function name sets the return value, so the discovered form is returned
        ' with its first radio selected.
        Connected.txtAddress.SelectedIndex = 0
    End Function

    Private Shared Sub ConnectLogger(ByVal form As dMESH)
        ' The label is cleared first so that the wait below only succeeds on a new header, not on
        ' text left from an earlier connect.
        form.lblID.Text = ""
        Click(form.btnSendC)
        Assert.True(WaitFor(Function() form.lblID.Text <> ""))
    End Sub

    <Fact>
    Public Sub PromptWakesTheLogger()
        ' A Using with two resources disposes them in reverse order, so the form closes before the
        ' gateway process is killed.
        Using gateway As New GatewayStandIn, form As dMESH = Connected(gateway)
            ' Raw received frames are written into Message only while this box is checked, and the
            ' assertion below depends on that.
            form.chkShowPackets.Checked = True
            Click(form.btnWake)
            Assert.True(WaitFor(Function() form.Message.Text.Contains("RX: 7E000E90" & Logger1 & "FFFE01" & "3A57")))
            Assert.Contains("Sent wake command to d-LOGGER", form.Message.Text)
            Assert.Contains("Delivery status: Success", form.Message.Text)
        End Using
    End Sub

    <Fact>
    Public Sub ConnectShowsTheLoggersHeader()
        Using gateway As New GatewayStandIn, form As dMESH = Connected(gateway)
            ConnectLogger(form)
            Assert.Equal("d-LOGGER ID: DLG000042", form.lblID.Text)
            Assert.Equal("Number of Readings: 12", form.lblnumreadings.Text)
            Assert.Equal("Time Period: 05", form.lblTperiod.Text)
            Assert.Equal("Data Mode: 00", form.lblmode.Text)
        End Using
    End Sub

    <Fact>
    Public Sub ExtractWritesEveryReadingInTheChosenFormat()
        Using gateway As New GatewayStandIn, form As dMESH = Connected(gateway)
            Dim datafile As String = Path.Combine(form.txtFilePath.Text, "DLG000042.txt")
            ' The file is removed first so that the line count below covers only this run's
            ' download.
            File.Delete(datafile)
            form.DDMMYYYYToolStripMenuItem.PerformClick()
            form.TabToolStripMenuItem.PerformClick()
            ' Clicking the DD/MM/YYYY and Tab items must clear the other date-order and separator
            ' choices, so each menu pair acts as a single choice.
            Assert.False(form.YYYYMMDDToolStripMenuItem.Checked Or form.CommaToolStripMenuItem.Checked)
            ConnectLogger(form)
            Click(form.btnExtract)
            Assert.True(WaitFor(Function() form.Message.Text.Contains("d-LOGGER DOWNLOAD COMPLETE")))
            Dim lines As String() = File.ReadAllLines(datafile)
            Assert.Equal(12, lines.Length)
            ' The first and last of the 12 readings lie 55 minutes apart, which is 11 steps of 5
            ' minutes and matches "Time Period: 05" in the header.
            Assert.Equal("01/12/2026" & vbTab & "08:00:00" & vbTab & "1000" & vbTab & "0245", lines(0))
            Assert.Equal("01/12/2026" & vbTab & "08:55:00" & vbTab & "1077" & vbTab & "0256", lines(11))
        End Using
    End Sub

    <Fact>
    Public Sub EraseEmptiesTheLogger()
        Using gateway As New GatewayStandIn, form As dMESH = Connected(gateway)
            Click(form.btnErase)
            Assert.True(WaitFor(Function() form.Message.Text.Contains("d-LOGGER data erased")))
            ' The count is checked through a fresh header read, not taken from the erase message.
            ConnectLogger(form)
            Assert.Equal("Number of Readings: 0", form.lblnumreadings.Text)
        End Using
    End Sub

    <Fact>
    Public Sub CheckBatteryShowsVoltsAndStoresThemInTheRadiosRow()
        Using gateway As New GatewayStandIn, form As dMESH = Connected(gateway)
            Click(form.btnBattery)
            Assert.True(WaitFor(Function() form.lblmV.Text = "12.34"))
            ' The form's DataSet is private, so it is read by reflection. Rows.Find works only on
            ' a table that has a primary key, so the radios table must be keyed on the radio
            ' address.
            Dim ds As DataSet = form.GetType().GetField("ds", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(form)
            Assert.Equal(12.34F, ds.Tables("radios").Rows.Find(Logger1).Item("Battery"))
        End Using
    End Sub

    <Fact>
    Public Sub SyncSetsTheLoggersClockThatCheckClockShows()
        Using gateway As New GatewayStandIn, form As dMESH = Connected(gateway)
            ' The invariant culture keeps "/" literal, whereas another culture could substitute
            ' its own date separator.
            Dim today As String = Date.Now.ToString("yyyy/MM/dd", Globalization.CultureInfo.InvariantCulture)
            Click(form.btnMode)
            Assert.True(WaitFor(Function() form.Message.Text.Contains("d-LOGGER date/time: ")))
            ' The logger's clock must differ from today before Sync, otherwise the final wait
            ' would pass without Sync doing anything.
            Assert.DoesNotContain("d-LOGGER date/time: " & today, form.Message.Text)
            Click(form.btnSync)
            Assert.True(WaitFor(Function() form.Message.Text.Contains("d-LOGGER date/time: " & today)))
        End Using
    End Sub

    <Fact>
    Public Sub SetIntervalAndModeButtonSendTheirCodes()
        Using gateway As New GatewayStandIn, form As dMESH = Connected(gateway)
            ' Answer starts its timer before the click because the dialog opens modally and blocks
            ' Click until it closes. The timer ticks inside the modal loop and fills the dialog
            ' there.
            Answer(Of dlgInterval)(Sub(dialog)
                                       dialog.cboTime.SelectedItem = "1 hr"
                                       dialog.OK_Button.PerformClick()
                                   End Sub)
            Click(form.btnInterval)
            Assert.True(WaitFor(Function() form.Message.Text.Contains("d-LOG interval set at 01 hour")))
            Answer(Of dlgInterval)(Sub(dialog)
                                       ' When the dialog opens for a mode change, the interval
                                       ' combo is hidden.
                                       Assert.False(dialog.cboTime.Visible)
                                       dialog.cboMode.SelectedItem = "Push"
                                       dialog.cboHold.SelectedItem = "1.25"
                                       dialog.OK_Button.PerformClick()
                                   End Sub)
            Click(form.btndlogMode)
            Assert.True(WaitFor(Function() form.Message.Text.EndsWith(vbNewLine & "5")))
            Assert.Contains(vbNewLine & "01" & vbNewLine, form.Message.Text)
            Answer(Of dlgInterval)(Sub(dialog)
                                       dialog.cboMode.SelectedItem = "Regular"
                                       dialog.Cancel_Button.PerformClick()
                                   End Sub)
            Click(form.btndlogMode)
            ' No WaitFor is needed here, because a cancelled dialog makes the form report the
            ' cancellation before Click returns.
            Assert.True(form.Message.Text.EndsWith("d-LOGGER mode change cancelled by user"))
            Answer(Of dlgInterval)(Sub(dialog) dialog.OK_Button.PerformClick())
            Click(form.btndlogMode)
            ' A fresh header read confirms that the accepted interval and mode choices reached the
            ' logger.
            ConnectLogger(form)
            Assert.Equal("Time Period: 01", form.lblTperiod.Text)
            Assert.Equal("Data Mode: 01", form.lblmode.Text)
            ' dlgMode is shown non-modally and cancelled. Cancelling must leave the ChangeMode
            ' setting false.
            Using modeForm As New dlgMode
                modeForm.Show()
                Application.DoEvents()
                modeForm.cboMode.SelectedItem = "Regular"
                modeForm.Cancel_Button.PerformClick()
            End Using
            Assert.False(Global.d_MESH.My.MySettings.Default.ChangeMode)
        End Using
    End Sub

    <Fact>
    Public Sub EditFilepathMovesTheDataAndImportFillsIt()
        Dim folder As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString())
        Directory.CreateDirectory(folder)
        ' The capture mixes two readings with one line that is not a reading. The import must drop
        ' that line and rewrite each reading, for example "261201 080000" as
        ' "2026/12/01,08:00:00".
        Dim capture As String = Path.Combine(Path.GetTempPath(), "tank7capture.txt")
        File.WriteAllLines(capture, {"261201 080000 1000 0245", "not a reading", "261201 080500 1007 0246"})
        Dim readings As String() = {"2026/12/01,08:00:00,1000,0245", "2026/12/01,08:05:00,1007,0246"}
        Dim import = Sub(form As dMESH)
                         form.OpenFileDialog2.FileName = capture
                         ' The file dialog here is a Form, so ClickButton searches its controls
                         ' for the Open button. FileName is set first so that Open picks the
                         ' capture.
                         Answer(Of Form)(Sub(dialog) ClickButton(dialog, "Open"))
                         form.ToolStripButton1.PerformClick()
                     End Sub
        Using gateway As New GatewayStandIn, form As dMESH = Connected(gateway)
            form.FolderBrowserDialog1.SelectedPath = folder
            ' The folder browser is answered OK, so the form keeps SelectedPath as its data
            ' folder.
            Answer(Of Form)(Sub(dialog) dialog.DialogResult = DialogResult.OK)
            Click(form.btnFilePath)
            Assert.Equal(folder, form.txtFilePath.Text)
            import(form)
            ' With no logger connected yet, the output file takes the capture file's name.
            Assert.Equal(readings, File.ReadAllLines(Path.Combine(folder, "tank7capture.txt")))
            Assert.False(File.Exists(Path.Combine(folder, ".txt")))
            ConnectLogger(form)
            import(form)
            ' Once a header has been read, the same import is written under the logger ID instead.
            Assert.Equal(readings, File.ReadAllLines(Path.Combine(folder, "DLG000042.txt")))
        End Using
        Directory.Delete(folder, True)
        File.Delete(capture)
    End Sub

    ' A download whose data stream stops short, from a gateway of the test's own.
    <Fact>
    Public Sub ADownloadThatStopsShortIsReported()
        ' Port 0 lets the system choose a free port, which ConnectToOwnGateway then enters in the
        ' form.
        Dim listener As New TcpListener(IPAddress.Loopback, 0)
        listener.Start()
        Using form As dMESH = OpenForm()
            form.datatimer.Interval = 1000
            ' The address is typed in the same "address, name" form that the radio list uses.
            form.txtAddress.Text = Logger1 & ", LOGGER1"
            Using client As TcpClient = ConnectToOwnGateway(form, listener), stream As NetworkStream = client.GetStream()
                Dim send = Sub(payload As String)
                               ' Each character becomes two hex digits of its code, so ":N" is
                               ' sent as "3A4E" inside a frame that carries Logger1's address.
                               Dim hex As String = String.Concat(payload.Select(Function(c) AscW(c).ToString("X2")))
                               Dim data As Byte() = Frame("90" & Logger1 & "FFFE01" & hex)
                               stream.Write(data, 0, data.Length)
                           End Sub
                Click(form.btnSendC)
                ' This header claims 5 readings, and only 2 are sent below, so the download is
                ' left incomplete.
                send("DLG000099-0005-05-00")
                Assert.True(WaitFor(Function() form.lblnumreadings.Text = "Number of Readings: 5"))
                Click(form.btnExtract)
                send(":N")
                send("261201 080000 1000 0245")
                send("261201 080500 1007 0246")
                Assert.True(WaitFor(Function() form.lblCount.Text.Trim() = "2"))
                Click(form.cmdND)
                ' Node Discover is refused while a download is running, and the refusal message is
                ' set before Click returns.
                Assert.Equal("Please wait for data to finish downloading...", form.lblMessage.Text)
                ' The short download must be reported as stopped with the received and expected
                ' counts, and never as complete.
                Assert.True(WaitFor(Function() form.Message.Text.Contains("Download stopped: 2 of 5 readings received")))
                Assert.DoesNotContain("DOWNLOAD COMPLETE", form.Message.Text)
            End Using
        End Using
        listener.Stop()
    End Sub
End Class
