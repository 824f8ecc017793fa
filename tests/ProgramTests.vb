''' <summary>
''' Checks the main form as it opens: its four tabs in order, the image counts of both image lists,
''' an existing data folder, and that three controls on the third tab lie within that tab. It also
''' checks that WriteLog puts its message in lblMessage and its heading and detail in the log view,
''' which follows the Show Logfile box.
''' </summary>
Public Class ProgramTests

    <Fact>
    Public Sub MainFormOpensWithItsFourTabsAndImageLists()
        Using form As dMESH = OpenForm()
            Assert.Equal({"Gateway", "Wireless Mesh", "Radio Settings", "d-LOG"}, form.TabControl1.TabPages.Cast(Of TabPage).Select(Function(p) p.Text).ToArray())
            Assert.Equal(23, form.ImageList1.Images.Count)
            Assert.Equal(8, form.ImageList2.Images.Count)
            Assert.True(Directory.Exists(form.txtFilePath.Text))
            form.TabControl1.SelectedTab = form.TabPage3
            Application.DoEvents()
            For Each part As Control In {form.MapTree, form.GroupBox_radio, form.Window_Panel}
                ' The bounds are compared with the tab's client rectangle only after the tab has
                ' been selected and its messages pumped, so its layout has been applied.
                Assert.True(form.TabPage3.ClientRectangle.Contains(part.Bounds), part.Name & " lies outside its tab: " & part.Bounds.ToString())
            Next
        End Using
    End Sub

    <Fact>
    Public Sub ShowLogfileShowsWhatWriteLogWrote()
        Using form As dMESH = OpenForm()
            ' A fresh Guid makes the detail unique, so it can only be found in the log if this
            ' call wrote it.
            Dim detail As String = "detail " & Guid.NewGuid().ToString()
            form.WriteLog(detail, "TEST HEADING:", "message for the user")
            Assert.Equal("message for the user", form.lblMessage.Text)
            form.chkShowLogfile.Checked = True
            form.TabControl1.SelectedTab = form.TabPage3
            Assert.True(form.txtLog.Visible)
            ' The heading and the detail are expected on consecutive lines joined by CRLF.
            Assert.Contains("TEST HEADING:" & vbCrLf & detail, form.txtLog.Text)
            form.chkShowLogfile.Checked = False
            Assert.False(form.txtLog.Visible)
        End Using
    End Sub
End Class
