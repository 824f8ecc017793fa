' Test helpers: the program's main form driven as a user drives it, and the gateway stand-in
' started on free ports of this machine.

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class GatewayStandIn
    Implements IDisposable

    Public ReadOnly DataPort As Integer = FreePort()
    Public ReadOnly MonitorPort As Integer = FreePort()
    Private ReadOnly process As Process

    Public Sub New()
        Dim exe As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", "..", "stubs", "gateway", "bin", "Debug", "net48", "gateway.exe")
        process = Diagnostics.Process.Start(New ProcessStartInfo("mono", """" & exe & """ " & DataPort & " " & MonitorPort) With {.UseShellExecute = False, .RedirectStandardOutput = True})
        process.StandardOutput.ReadLine() 'it says so once it listens
    End Sub

    Public Shared Function FreePort() As Integer
        Dim listener As New TcpListener(IPAddress.Loopback, 0)
        listener.Start()
        FreePort = CType(listener.LocalEndpoint, IPEndPoint).Port
        listener.Stop()
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        process.Kill()
        process.Dispose()
    End Sub
End Class

Public Module UI

    ' The main form as the program shows it, its three-second waits shortened.
    Public Function OpenForm() As dMESH
        Dim form As New dMESH
        form.Show()
        form.SecTimer.Interval = 400
        Application.DoEvents()
        Return form
    End Function

    ' Pumps the form's messages until the condition holds; False when it never does.
    Public Function WaitFor(ByVal condition As Func(Of Boolean), Optional ByVal seconds As Double = 10) As Boolean
        Dim deadline As Date = Date.Now.AddSeconds(seconds)
        Do Until condition()
            If Date.Now > deadline Then Return False
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
        Return True
    End Function

    ' Pumps messages for a while, so that late answers would show.
    Public Sub Pump(ByVal seconds As Double)
        WaitFor(Function() False, seconds)
    End Sub

    ' Node Discover, clicked; True once both of the stand-in's radios are listed.
    Public Function Discover(ByVal form As dMESH) As Boolean
        Click(form.cmdND)
        Return WaitFor(Function() form.txtAddress.Items.Count = 2)
    End Function

    ' The main form connected to the stand-in, its radios discovered.
    Public Function Discovered(ByVal gateway As GatewayStandIn) As dMESH
        Dim form As dMESH = OpenForm()
        Connect(form, gateway)
        Assert.True(Discover(form))
        Return form
    End Function

    ' Connects the form to a gateway of the test's own, listening on listener, and returns its side.
    Public Function ConnectToOwnGateway(ByVal form As dMESH, ByVal listener As TcpListener) As TcpClient
        form.txtdLOGIP.Text = "127.0.0.1"
        form.txtPortNo.Text = CType(listener.LocalEndpoint, IPEndPoint).Port
        Click(form.btnConnect)
        Return listener.AcceptTcpClient()
    End Function

    ' Clicks a button as a user does: its tab is chosen first.
    Public Sub Click(ByVal button As Button)
        Dim parent As Control = button.Parent
        Do Until TypeOf parent Is TabPage
            parent = parent.Parent
        Loop
        CType(parent.Parent, TabControl).SelectedTab = CType(parent, TabPage)
        Application.DoEvents()
        button.PerformClick()
    End Sub

    Public Sub Connect(ByVal form As dMESH, ByVal gateway As GatewayStandIn, Optional ByVal monitor As Boolean = False)
        form.txtdLOGIP.Text = "127.0.0.1"
        form.txtPortNo.Text = gateway.DataPort
        form.txtgport.Text = If(monitor, gateway.MonitorPort.ToString(), "")
        Click(form.btnConnect)
    End Sub

    ' Answers the next dialog of type T that opens: fill makes its choices and closes it.
    Public Sub Answer(Of T As Form)(ByVal fill As Action(Of T))
        AnswerForm(Function(open) TypeOf open Is T AndAlso open.Modal, Sub(open) fill(CType(open, T)))
    End Sub

    ' Answers the next message box (Mono's MessageBoxForm) with OK, and keeps its text in the list given.
    Public Sub AnswerMessageBox(ByVal shown As List(Of String))
        AnswerForm(Function(open) open.GetType().Name = "MessageBoxForm",
                   Sub(open)
                       shown.Add(CStr(open.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(open)))
                       open.DialogResult = DialogResult.OK
                   End Sub)
    End Sub

    Private Sub AnswerForm(ByVal isIt As Func(Of Form, Boolean), ByVal fill As Action(Of Form))
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick, Sub()
                                   For Each open As Form In Application.OpenForms
                                       If isIt(open) AndAlso open.Visible Then
                                           timer.Stop()
                                           fill(open)
                                           Return
                                       End If
                                   Next
                               End Sub
        timer.Start()
    End Sub

    ' Clicks the button with that text in a dialog of the system's, such as a file dialog's Open.
    Public Sub ClickButton(ByVal parent As Control, ByVal text As String)
        For Each child As Control In parent.Controls
            If TypeOf child Is Button AndAlso child.Text.Replace("&", "") = text Then CType(child, Button).PerformClick()
            ClickButton(child, text)
        Next
    End Sub

    ' An API frame: 7E, length, the frame data given in hex, and its checksum.
    Public Function Frame(ByVal hexdata As String) As Byte()
        Dim data As New List(Of Byte) From {&H7E, 0, CByte(hexdata.Length \ 2)}
        Dim sum As Integer
        For i As Integer = 0 To hexdata.Length - 2 Step 2
            data.Add(Convert.ToByte(hexdata.Substring(i, 2), 16))
            sum += data(data.Count - 1)
        Next
        data.Add(CByte(&HFF - sum Mod 256))
        Return data.ToArray()
    End Function
End Module
