''' <summary>
''' Tests the Wireless Mesh tab against a GatewayStandIn process that presents two loggers:
''' discovery, identifier and RSSI broadcasts, the coordinator's sleep status and cycle, test mode,
''' broadcasts to every logger, writes, and deleting a radio. Each test connects, clicks a button,
''' and waits for the reply text in Message, the radio list, the MapTree or the cycle labels. The
''' last test replaces the process with its own listener. It writes hand-built frames to check how
''' the form splits the byte stream into frames.
''' </summary>
Public Class MeshTests

    Private Const Logger1 As String = "0013A20040A1B201"
    Private Const Logger2 As String = "0013A20040A1B202"

    <Fact>
    Public Sub NodeDiscoverFillsTheRadioListAndMap()
        Using gateway As New GatewayStandIn, form As dMESH = Discovered(gateway)
            Assert.Equal(Logger1 & ", LOGGER1", form.txtAddress.Items(0))
            Assert.Equal(Logger2 & ", LOGGER2", form.txtAddress.Items(1))
            ' The MapTree root holds one child node per discovered radio, in the same order as the
            ' radio list.
            Dim radios As TreeNodeCollection = form.MapTree.Nodes(0).Nodes
            Assert.Equal("LOGGER1, " & Logger1 & ", Router, Active", radios(0).Text)
            Assert.Equal("LOGGER2, " & Logger2 & ", End Device, Active", radios(1).Text)
        End Using
    End Sub

    <Fact>
    Public Sub NodeIdentifierBroadcastAddsEachRadio()
        Using gateway As New GatewayStandIn, form As dMESH = OpenForm()
            Connect(form, gateway)
            Click(form.cmdNIbroadcast)
            Assert.True(WaitFor(Function() form.txtAddress.Items.Count = 2))
            Assert.Contains("Radio " & Logger2 & " NI: OK", form.Message.Text)
            ' The string index finds a node by its key, so map nodes are keyed on the radio
            ' address.
            Assert.Equal("LOGGER2", form.MapTree.Nodes(0).Nodes(Logger2).Text.Split(","c)(0))
        End Using
    End Sub

    <Fact>
    Public Sub RssiBroadcastShowsEachRadiosSignal()
        Using gateway As New GatewayStandIn, form As dMESH = OpenForm()
            Connect(form, gateway)
            Click(form.cmdDB_rssi)
            ' Before discovery, the form has no name for the radio, so the line shows the address
            ' alone. After Discover, the same broadcast includes the name and also updates that
            ' radio's map node.
            Assert.True(WaitFor(Function() form.Message.Text.Contains("RSSI BROADCAST: " & Logger2 & ", RSSI: -56 dBm")))
            Assert.True(Discover(form))
            Click(form.cmdDB_rssi)
            Assert.True(WaitFor(Function() form.Message.Text.Contains("RSSI BROADCAST: " & Logger1 & ", LOGGER1, RSSI: -45 dBm")))
            Assert.Contains("-45 dBm", form.MapTree.Nodes(0).Nodes(Logger1).Text)
        End Using
    End Sub

    <Fact>
    Public Sub CheckStatusShowsTheMeshModeAndCycle()
        Using gateway As New GatewayStandIn, form As dMESH = OpenForm()
            Connect(form, gateway)
            Click(form.cmdCheckSS)
            ' These labels are asserted straight after Click, so the status is expected to be
            ' shown by the time the click returns.
            Assert.Equal("Mesh mode: SM 07 (sleep)", form.lblmesh.Text)
            Assert.Equal("Sleep 60 s, wake 5 s", form.lblmycycle.Text)
        End Using
    End Sub

    <Fact>
    Public Sub RadioCycleSetsSleepAndWakeThenWritesAll()
        Using gateway As New GatewayStandIn, form As dMESH = OpenForm()
            Connect(form, gateway)
            Click(form.cmdCheckSS)
            Answer(Of dlgSleepPeriod)(Sub(dialog)
                                          dialog.cboSleep.Text = "2 hours"
                                          dialog.cboWake.Text = "5 sec"
                                          dialog.OK_Button.PerformClick()
                                      End Sub)
            Click(form.cmdSubmitSleep)
            Assert.True(WaitFor(Function() form.Message.Text.Contains("Coordinator WR: OK")), form.Message.Text)
            Assert.Contains("New radio cycle set", form.Message.Text)
            Click(form.cmdCheckSS)
            ' 2 hours is 7200 s, and the sleep shown is that value minus the 5 s wake, giving 7195
            ' s.
            Assert.Equal("Sleep 7195 s, wake 5 s", form.lblmycycle.Text)
        End Using
    End Sub

    <Fact>
    Public Sub RadioCycleWithWakeLongerThanSleepSendsNothing()
        Using gateway As New GatewayStandIn, form As dMESH = OpenForm()
            Connect(form, gateway)
            Dim shown As New List(Of String)
            Answer(Of dlgSleepPeriod)(Sub(dialog)
                                          dialog.cboSleep.Text = "1 min"
                                          dialog.cboWake.Text = "2 min"
                                          dialog.OK_Button.PerformClick()
                                          ' The message box answer is registered from inside the
                                          ' dialog's fill, so it is already waiting when the form
                                          ' warns after the dialog closes.
                                          AnswerMessageBox(shown)
                                      End Sub)
            Click(form.cmdSubmitSleep)
            Assert.Contains(shown, Function(text) text.Contains("Wake Time cannot be greater than Sleep time"))
            Click(form.cmdCheckSS)
            ' The rejected cycle must leave the coordinator's sleep and wake at their earlier
            ' values.
            Assert.Equal("Sleep 60 s, wake 5 s", form.lblmycycle.Text)
        End Using
    End Sub

    <Fact>
    Public Sub TestModeKeepsTheRadiosAwake()
        Using gateway As New GatewayStandIn, form As dMESH = OpenForm()
            Connect(form, gateway)
            Click(form.btnSP10)
            Assert.True(WaitFor(Function() form.Message.Text.Contains("TEST MODE set")))
            Click(form.cmdCheckSS)
            Assert.Equal("Sleep 0.16 s, wake 59.99 s", form.lblmycycle.Text)
        End Using
    End Sub

    <Fact>
    Public Sub ZBroadcastReachesEveryLogger()
        Using gateway As New GatewayStandIn, form As dMESH = OpenForm()
            Connect(form, gateway)
            form.chkShowPackets.Checked = True
            Click(form.cmdInitialize)
            ' Replies from both loggers' addresses must appear, which shows the broadcast reached
            ' each of them.
            Assert.True(WaitFor(Function() form.Message.Text.Contains("RX: 7E000E900013A20040A1B202")))
            Assert.Contains("RX: 7E000E900013A20040A1B201", form.Message.Text)
            Assert.Contains("Delivery status: Success", form.Message.Text)
        End Using
    End Sub

    <Fact>
    Public Sub SaveValuesAndBroadcastWriteAllAreAcknowledged()
        Using gateway As New GatewayStandIn, form As dMESH = OpenForm()
            Connect(form, gateway)
            Click(form.cmdSaveAll)
            Assert.True(WaitFor(Function() form.Message.Text.Contains("Coordinator WR: OK")), form.Message.Text)
            Click(form.btnBroadcastWR)
            Assert.True(WaitFor(Function() form.Message.Text.Contains("Radio " & Logger2 & " WR: OK")))
            Assert.Contains("Radio " & Logger1 & " WR: OK", form.Message.Text)
        End Using
    End Sub

    <Fact>
    Public Sub DeleteRadioRemovesItFromListAndMap()
        Using gateway As New GatewayStandIn, form As dMESH = Discovered(gateway)
            Dim rightClick As New TreeNodeMouseClickEventArgs(form.MapTree.Nodes(0).Nodes(Logger1), MouseButtons.Right, 1, 20, 20)
            ' OnNodeMouseClick is protected, so it is invoked by reflection to simulate a
            ' right-click on Logger1's node, which opens the context menu.
            form.MapTree.GetType().GetMethod("OnNodeMouseClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(form.MapTree, {rightClick})
            Assert.True(form.MyContextMenu.Visible)
            form.DeleteRadioToolStripMenuItem.PerformClick()
            Assert.Equal({Logger2 & ", LOGGER2"}, form.txtAddress.Items.Cast(Of String).ToArray())
            Assert.Single(form.MapTree.Nodes(0).Nodes.Cast(Of TreeNode))
        End Using
    End Sub

    ' The frame reading, fed by a gateway of the test's own.
    <Fact>
    Public Sub FrameReadingDropsStrayBytesAndBadChecksumsAndJoinsSplitAndPairedFrames()
        Dim listener As New TcpListener(IPAddress.Loopback, 0)
        listener.Start()
        Using form As dMESH = OpenForm()
            Using client As TcpClient = ConnectToOwnGateway(form, listener), stream As NetworkStream = client.GetStream()
                ' Frame fills in the start byte, length and checksum. For this data the checksum
                ' is 255 - (0x88+0x01+0x57+0x52+0x00) Mod 256 = 255 - 50 = 0xCD.
                Dim reply As Byte() = Frame("8801575200") 'WR: OK
                Dim bad As Byte() = CType(reply.Clone(), Byte())
                ' Adding one to the last byte gives a frame that is correct except for its
                ' checksum. It must be reported as such, and its reply must not be shown.
                bad(bad.Length - 1) += CByte(1)
                stream.Write(bad, 0, bad.Length)
                Assert.True(WaitFor(Function() form.Message.Text.Contains("checksum of received frame is wrong")))
                Assert.DoesNotContain("WR: OK", form.Message.Text)

                stream.Write({&H7, &HE1}, 0, 2) 'stray bytes whose hex text holds 7E across them
                ' Only the first five bytes of the good frame are sent at first. The 0.5 s pump
                ' shows that nothing is reported until the rest of the frame arrives.
                stream.Write(reply, 0, 5)
                Pump(0.5)
                Assert.DoesNotContain("WR: OK", form.Message.Text)
                stream.Write(reply, 5, reply.Length - 5)
                Assert.True(WaitFor(Function() form.Message.Text.Contains("Coordinator WR: OK")), form.Message.Text)

                ' Two frames arrive in one write. Both must be handled, as shown by the cycle
                ' label and the mesh label that each of them sets.
                Dim two As Byte() = Frame("8801534D0007").Concat(Frame("88015350001770")).ToArray()
                stream.Write(two, 0, two.Length)
                Assert.True(WaitFor(Function() form.lblmycycle.Text = "Sleep 60 s"), form.Message.Text & "/" & form.lblmycycle.Text)
                Assert.Equal("Mesh mode: SM 07 (sleep)", form.lblmesh.Text)
            End Using
        End Using
        listener.Stop()
    End Sub
End Class
