''' <summary>
''' Offers a sleep period and a wake period as fixed text labels in two combo boxes. The lists are
''' rebuilt each time the form is shown, and the buttons only set the dialog result and close. No
''' code here reads either selection or turns a label into a time, so the chosen text stays in
''' cboSleep and cboWake.
''' </summary>
Public Class dlgSleepPeriod

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub dlgSleepPeriod_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' Clearing before adding keeps repeated showings from duplicating entries. Both lists run
        ' from shortest to longest, so item index order matches duration order, for example index
        ' 1 is 90 sec, after 1 min.
        cboSleep.Items.Clear()
        cboSleep.Items.Add("1 min")
        cboSleep.Items.Add("90 sec")
        cboSleep.Items.Add("2 min")
        cboSleep.Items.Add("3 min")
        cboSleep.Items.Add("4 min")
        cboSleep.Items.Add("5 min")
        cboSleep.Items.Add("10 min")
        cboSleep.Items.Add("15 min")
        cboSleep.Items.Add("20 min")
        cboSleep.Items.Add("30 min")
        cboSleep.Items.Add("1 hour")
        cboSleep.Items.Add("2 hours")
        cboSleep.Items.Add("4 hours")

        cboWake.Items.Clear()
        cboWake.Items.Add("2 sec")
        cboWake.Items.Add("3 sec")
        cboWake.Items.Add("4 sec")
        cboWake.Items.Add("5 sec")
        cboWake.Items.Add("6 sec")
        cboWake.Items.Add("7 sec")
        cboWake.Items.Add("8 sec")
        cboWake.Items.Add("9 sec")
        cboWake.Items.Add("10 sec")
        cboWake.Items.Add("15 sec")
        cboWake.Items.Add("20 sec")
        cboWake.Items.Add("1 min")
        cboWake.Items.Add("2 min")
        cboWake.Items.Add("3 min")
        cboWake.Items.Add("4 min")
    End Sub
End Class
