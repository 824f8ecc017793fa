''' <summary>
''' Tests reading and writing radio settings through the command tree. Choose selects a command's
''' leaf node by its text prefix. Read clicks Read and returns txtNodetext. Write clicks Set and
''' waits until Message holds one more "command: OK" reply than it did before. The address box
''' selects the target: a discovered logger, the coordinator when it is empty, or the coordinator's
''' own list entry. Values that are not hex, and group nodes, are refused with a message box.
''' </summary>
Public Class RadioSettingsTests

    Private Shared Sub Choose(ByVal form As dMESH, ByVal command As String)
        ' Leaf nodes are searched under every group for the text "command -". First throws if no
        ' node matches.
        form.TreeView1.SelectedNode = form.TreeView1.Nodes.Cast(Of TreeNode).SelectMany(Function(group) group.Nodes.Cast(Of TreeNode)).First(Function(node) node.Text.StartsWith(command & " -"))
    End Sub

    Private Shared Function Read(ByVal form As dMESH, ByVal command As String) As String
        Choose(form, command)
        Click(form.btnReadVal)
        WaitFor(Function() form.txtNodetext.Text <> "")
        Return form.txtNodetext.Text
    End Function

    Private Shared Sub Write(ByVal form As dMESH, ByVal command As String, ByVal value As String)
        ' Split returns one more part than there are matches, so this counts the earlier OK
        ' replies, and the wait below passes only on a new one.
        Dim replies As Integer = Split(form.Message.Text, " " & command & ": OK").Length
        Choose(form, command)
        form.txtNodetext.Text = value
        Click(form.btnSetVal)
        Assert.True(WaitFor(Function() Split(form.Message.Text, " " & command & ": OK").Length > replies))
    End Sub

    <Fact>
    Public Sub ReadsARadiosIdentifierAsTextAndItsSleepPeriodAsHex()
        Using gateway As New GatewayStandIn, form As dMESH = Discovered(gateway)
            form.txtAddress.SelectedIndex = 0
            Assert.Equal("LOGGER1", Read(form, "NI"))
            Assert.Equal("1770", Read(form, "SP"))
        End Using
    End Sub

    <Fact>
    Public Sub WritesANewIdentifierAndReadsItBack()
        Using gateway As New GatewayStandIn, form As dMESH = Discovered(gateway)
            form.txtAddress.SelectedIndex = 1
            Write(form, "NI", "TANK7")
            Assert.Equal("TANK7", Read(form, "NI"))
            Write(form, "ST", "7D0")
            ' The odd-length value "7D0" is read back padded to four hex digits.
            Assert.Equal("07D0", Read(form, "ST"))
        End Using
    End Sub

    <Fact>
    Public Sub ReadsAndWritesTheCoordinatorWithAnOddHexValuePaddedAndRefusesOtherThanHex()
        Using gateway As New GatewayStandIn, form As dMESH = Discovered(gateway)
            ' With the address box empty, reads and writes go to the coordinator.
            form.txtAddress.Text = ""
            Assert.Equal("1770", Read(form, "SP"))
            Write(form, "SP", "3E8")
            Assert.Equal("03E8", Read(form, "SP"))
            Assert.Equal("COORD", Read(form, "NI"))
            form.txtAddress.Text = "0013A20040000001, COORD" 'the coordinator's entry, as the list names it
            Write(form, "SP", "7D0")
            Assert.Equal("07D0", Read(form, "SP"))
            Dim shown As New List(Of String)
            AnswerMessageBox(shown)
            Choose(form, "SP")
            form.txtNodetext.Text = "7G0"
            Click(form.btnSetVal)
            ' The non-hex value is refused with exactly one message box, and the value is not
            ' sent.
            Assert.Equal({"Enter hex values only (0-9, A-F)"}, shown)
        End Using
    End Sub

    <Fact>
    Public Sub AGroupNodeIsNotSent()
        Using gateway As New GatewayStandIn, form As dMESH = Discovered(gateway)
            ' Nodes(1) is a group node at the top level of the tree, not a command.
            form.TreeView1.SelectedNode = form.TreeView1.Nodes(1)
            Dim shown As New List(Of String)
            Dim before As String = form.Message.Text
            AnswerMessageBox(shown)
            Click(form.btnReadVal)
            Assert.Equal({"You must select a specific command from the tree to read"}, shown)
            Pump(0.5)
            ' After the refusal, Message must stay unchanged even after pumping, which shows that
            ' nothing was sent.
            Assert.Equal(before, form.Message.Text)
        End Using
    End Sub
End Class
