' Serial tests: /dev/ttyS9 (COM10), and /dev/ttyS8 (COM9) where a second port is needed, are linked by socat to the gateway stand-in's data port.
Public Class SerialTests

    ''' <summary>
    ''' Starts socat with a raw, non-echoing pty linked at device and relayed over TCP on localhost
    ''' to the gateway's data port. It waits for the link file to appear and fails the test if it
    ''' never does. The caller owns the returned process and must pass it to Unlink.
    ''' </summary>
    Private Shared Function LinkSerialDevice(ByVal gateway As GatewayStandIn, Optional ByVal device As String = "/dev/ttyS9") As Process
        Dim socat As Process = Process.Start(New ProcessStartInfo("socat", "pty,link=" & device & ",raw,echo=0 tcp:127.0.0.1:" & gateway.DataPort) With {.UseShellExecute = False})
        Assert.True(WaitFor(Function() File.Exists(device), 5))
        Return socat
    End Function

    ''' <summary>
    ''' Kills socat and waits for it to exit before deleting the link, so the link is removed only
    ''' once nothing serves it.
    ''' </summary>
    Private Shared Sub Unlink(ByVal socat As Process, Optional ByVal device As String = "/dev/ttyS9")
        socat.Kill()
        socat.WaitForExit()
        File.Delete(device) 'a killed socat leaves its link behind
    End Sub

    <Fact>
    Public Sub TheMeshRunsOverTheSerialPort()
        Using gateway As New GatewayStandIn, form As dMESH = OpenForm()
            Dim socat As Process = LinkSerialDevice(gateway)
            ' A second link to the same gateway, needed only for the COM9 step at the end.
            Dim second As Process = LinkSerialDevice(gateway, "/dev/ttyS8")
            ' The Finally block unlinks both devices even when an assertion fails, so no link
            ' outlives the test.
            Try
                form.TabControl1.SelectedTab = form.TabPage4
                form.chkUseSerial.Checked = True
                Assert.Contains(10, form.cboCOMs.Items.Cast(Of Integer))
                ' Choosing a port from the list opens it, and lblMessage reports the result.
                form.cboCOMs.SelectedItem = 10
                Assert.Equal("COM10 open", form.lblMessage.Text)
                Assert.Equal("Mesh mode: SM 07 (sleep)", form.lblmesh.Text)

                Assert.True(Discover(form))
                form.chkShowPackets.Checked = True
                Click(form.cmdInitialize)
                Assert.True(WaitFor(Function() form.Message.Text.Contains("RX: 7E000E900013A20040A1B202")))
                form.txtAddress.SelectedIndex = 0
                Dim datafile As String = Path.Combine(form.txtFilePath.Text, "DLG000042.txt")
                ' Removing any earlier file means the file read afterwards can only come from this
                ' download.
                File.Delete(datafile)
                Click(form.btnSendC)
                Assert.True(WaitFor(Function() form.lblnumreadings.Text = "Number of Readings: 12"))
                Click(form.btnExtract)
                Assert.True(WaitFor(Function() form.Message.Text.Contains("d-LOGGER DOWNLOAD COMPLETE")))
                ' One line per reading, matching the 12 readings counted before the extract.
                Assert.Equal(12, File.ReadAllLines(datafile).Length)

                ' Cleared so that the offline note checked below can only come from the refresh.
                form.Message.Clear()
                Click(form.btnRefresh)
                Assert.Contains(10, form.cboCOMs.Items.Cast(Of Integer))
                Assert.Contains("[COM10 offline]", form.Message.Text)

                form.cboCOMs.SelectedItem = 10
                form.cboCOMs.SelectedItem = 9 'a second port, chosen while COM10 is online
                Assert.Equal("COM9 open", form.lblMessage.Text)
                Assert.Equal(SerialLibrary.IE_NOPEN, SerialLibrary.SioBaud(9, 9600)) 'COM10 is closed
            Finally
                Unlink(socat)
                Unlink(second, "/dev/ttyS8")
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub APortThatCannotOpenShowsItsError()
        Using gateway As New GatewayStandIn, form As dMESH = OpenForm()
            Dim socat As Process = LinkSerialDevice(gateway)
            form.TabControl1.SelectedTab = form.TabPage4
            form.chkUseSerial.Checked = True
            ' The link is removed before the port is chosen, so opening COM10 must fail and show
            ' its error.
            Unlink(socat)
            form.cboCOMs.SelectedItem = 10
            Assert.Equal("COM10: no such port", form.lblMessage.Text)
        End Using
    End Sub
End Class
