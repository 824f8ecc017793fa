''' <summary>
''' Lets the user pick a log mode, Regular or Push, and records the choice in application settings.
''' Picking an item writes Logmode at once and raises ChangeMode. OK only closes with an OK result,
''' while Cancel lowers ChangeMode but leaves any Logmode already written in place.
''' </summary>
Public Class dlgMode

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        ' Only the flag is reset here; a code already stored in Logmode by a selection is not
        ' rolled back.
        My.Settings.ChangeMode = False
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub dlgMode_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub cboTime_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Settings are written as soon as an item is chosen, not on OK; Cancel clears ChangeMode, so
    ''' the chosen Logmode is not sent.
    ''' </summary>
    Private Sub cboMode_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboMode.SelectedIndexChanged
        ' Text other than the two exact item strings leaves Logmode unchanged but still sets
        ' ChangeMode below.
        Select Case cboMode.Text
            Case "Regular"
                My.Settings.Logmode = "00"
            Case "Push"
                My.Settings.Logmode = "01"
        End Select
        My.Settings.ChangeMode = True
    End Sub

    Private Sub dlgMode_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' Clearing first keeps exactly two items however often the dialog is shown, and the empty
        ' Text leaves no mode shown as chosen.
        cboMode.Items.Clear()
        cboMode.Items.Add("Regular")
        cboMode.Items.Add("Push")
        cboMode.Text = ""
    End Sub

    Private Sub cboHold_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboHold.SelectedIndexChanged

    End Sub
End Class
