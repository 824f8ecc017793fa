''' <summary>
''' Checks the gateway connection on the Gateway tab. One test connects both the data and monitor
''' ports to a GatewayStandIn process and then disconnects. The other uses a port where nothing
''' listens, and then an empty address, and expects each failure to appear as text in the form
''' rather than as an exception.
''' </summary>
Public Class GatewayTests

    <Fact>
    Public Sub ConnectShowsTheGatewayMonitorAndDisconnectClosesBoth()
        Using gateway As New GatewayStandIn, form As dMESH = OpenForm()
            Connect(form, gateway, monitor:=True)
            Assert.True(WaitFor(Function() form.txtIncoming.Text.Contains("GATEWAY_OK")))
            ' With the monitor port given, both sockets report the same connected state value, and
            ' after the disconnect both report 0.
            Assert.Equal(3, form.objTcp.ConnectionState)
            Assert.Equal(3, form.objTcp2.ConnectionState)
            Click(form.btnDisconnect)
            Assert.Equal(0, form.objTcp.ConnectionState)
            Assert.Equal(0, form.objTcp2.ConnectionState)
            Assert.Contains("TCP port closed", form.txtIncoming.Text)
        End Using
    End Sub

    <Fact>
    Public Sub AClosedPortOrEmptyAddressIsReportedNotThrown()
        Using form As dMESH = OpenForm()
            form.txtdLOGIP.Text = "127.0.0.1"
            ' FreePort closes its listener before returning, so nothing is listening on this port.
            form.txtPortNo.Text = GatewayStandIn.FreePort()
            Click(form.btnConnect)
            Assert.Contains("Gateway not connected", form.txtIncoming.Text)
            form.txtdLOGIP.Text = ""
            form.txtIncoming.Text = ""
            Click(form.btnConnect)
            Assert.Contains("Gateway not connected", form.txtIncoming.Text)
            Click(form.btnDisconnect)
            ' Node Discover without a connection is refused with a message instead of being sent.
            Click(form.cmdND)
            Assert.Equal("Error: No TCP Connection", form.Message.Text)
        End Using
    End Sub
End Class
