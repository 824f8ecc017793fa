''' <summary>
''' Lets the user choose either a reading interval or a log mode and holdoff, and records each
''' choice in My.Settings. Load reads IntervalForm to decide which combo boxes show, and Shown then
''' fills all three lists with fixed choices and blank text. Each selection handler turns the
''' visible text into a short code string, stores it, and sets the matching Change flag. OK closes
''' with the settings as they are, and Cancel resets the three flags.
''' </summary>
Public Class dlgInterval

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' Returning OK keeps whatever codes and Change flags the selection handlers already wrote.
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    ''' <summary>
    ''' Choices are written to the settings as soon as a selection changes, so Cancel clears their
    ''' change flags, and none of them is sent.
    ''' </summary>
    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        ' Only the flags are reset; ChosenInterval, Logmode and ChosenHold keep whatever a handler
        ' last wrote.
        My.Settings.ChangeInt = False
        My.Settings.ChangeMode = False
        My.Settings.ChangeHold = False
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
    Private Sub dlgInterval_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' IntervalForm must be set before the dialog opens: True shows only the interval picker,
        ' and False shows only the mode and holdoff pickers.
        If My.Settings.IntervalForm = True Then
            Me.Text = "Change d-LOG Reading Interval"
            Label2.Visible = False
            Label3.Visible = False
            cboHold.Visible = False
            cboMode.Visible = False
            Label1.Visible = True
            cboTime.Visible = True
        Else
            Me.Text = "Change d-LOG Mode/Holdoff"
            Label1.Visible = False
            cboTime.Visible = False
            Label2.Visible = True
            Label3.Visible = True
            cboHold.Visible = True
            cboMode.Visible = True
        End If
    End Sub

    Private Sub cboTime_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboTime.SelectedIndexChanged
        Dim strTime As String = cboTime.Text
        ' Each label maps to a fixed code. For example, "8 hrs" gives "08", but "1 min" gives
        ' "11", because "01" belongs to "1 hr". Text that matches no label leaves ChosenInterval
        ' unchanged.
        If strTime = "1 min" Then
            My.Settings.ChosenInterval = "11"
        ElseIf strTime = "1 hr" Then
            My.Settings.ChosenInterval = "01"
        ElseIf strTime = "2 hrs" Then
            My.Settings.ChosenInterval = "02"
        ElseIf strTime = "4 hrs" Then
            My.Settings.ChosenInterval = "04"
        ElseIf strTime = "8 hrs" Then
            My.Settings.ChosenInterval = "08"
        ElseIf strTime = "12 hrs" Then
            My.Settings.ChosenInterval = "12"
        ElseIf strTime = "24 hrs" Then
            My.Settings.ChosenInterval = "24"
        ElseIf strTime = "5 mins" Then
            My.Settings.ChosenInterval = "05"
        ElseIf strTime = "10 mins" Then
            My.Settings.ChosenInterval = "10"
        End If
        ' The flag is set even when no label matched, so it marks a selection event rather than a
        ' new code.
        My.Settings.ChangeInt = True
    End Sub

    Private Sub cboMode_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboMode.SelectedIndexChanged
        Dim strMode As String = cboMode.Text
        ' Any text other than these two leaves Logmode unchanged.
        If strMode = "Regular" Then
            My.Settings.Logmode = "00"
        ElseIf strMode = "Push" Then
            My.Settings.Logmode = "01"
        End If
        My.Settings.ChangeMode = True
    End Sub


    Private Sub dlgInterval_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        'Populate combobox with predefined options
        cboTime.Items.Clear()
        cboTime.Items.Add("1 min")
        cboTime.Items.Add("5 mins")
        cboTime.Items.Add("10 mins")
        cboTime.Items.Add("1 hr")
        cboTime.Items.Add("2 hrs")
        cboTime.Items.Add("4 hrs")
        cboTime.Items.Add("8 hrs")
        cboTime.Items.Add("12 hrs")
        cboTime.Items.Add("24 hrs")
        cboTime.Text = ""
        cboMode.Items.Clear()
        cboMode.Items.Add("Regular")
        cboMode.Items.Add("Push")
        cboMode.Text = ""
        cboHold.Items.Clear()
        cboHold.Items.Add("0")
        cboHold.Items.Add("0.25")
        cboHold.Items.Add("0.5")
        cboHold.Items.Add("0.75")
        cboHold.Items.Add("1")
        cboHold.Items.Add("1.25")
        cboHold.Items.Add("1.5")
        cboHold.Items.Add("1.75")
        cboHold.Items.Add("2")
        cboHold.Text = ""
    End Sub

    Private Sub cboHold_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboHold.SelectedIndexChanged
        Dim strHold As String = cboHold.Text
        ' The code is the holdoff value times four: "1.25" gives 1.25 × 4 = 5, and "2" gives 8.
        If strHold = "0" Then
            My.Settings.ChosenHold = "0"
        ElseIf strHold = "0.25" Then
            My.Settings.ChosenHold = "1"
        ElseIf strHold = "0.5" Then
            My.Settings.ChosenHold = "2"
        ElseIf strHold = "0.75" Then
            My.Settings.ChosenHold = "3"
        ElseIf strHold = "1" Then
            My.Settings.ChosenHold = "4"
        ElseIf strHold = "1.25" Then
            My.Settings.ChosenHold = "5"
        ElseIf strHold = "1.5" Then
            My.Settings.ChosenHold = "6"
        ElseIf strHold = "1.75" Then
            My.Settings.ChosenHold = "7"
        ElseIf strHold = "2" Then
            My.Settings.ChosenHold = "8"
        End If
        ' As with the other handlers, this flag is set even when no text matched.
        My.Settings.ChangeHold = True
    End Sub
End Class
