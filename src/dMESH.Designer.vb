<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dMESH
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents lblMessage As System.Windows.Forms.Label
    Friend WithEvents SecTimer As System.Windows.Forms.Timer
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents btnDateFormat As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents YYYYMMDDToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MMDDYYYYToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DDMMYYYYToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnDelimiter As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents datatimer As System.Windows.Forms.Timer
    Friend WithEvents CommaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TabToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton3 As System.Windows.Forms.ToolStripButton
    Friend WithEvents OpenFileDialog2 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents TimerW As System.Windows.Forms.Timer
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton4 As System.Windows.Forms.ToolStripButton
    Friend WithEvents SecTimer1 As System.Windows.Forms.Timer
    Friend WithEvents TimerTCP1 As System.Windows.Forms.Timer
    Friend WithEvents lblmesh As System.Windows.Forms.Label
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents imgMstatus As System.Windows.Forms.PictureBox
    Friend WithEvents MyContextMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents DeleteRadioToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents wintimer As System.Windows.Forms.Timer
    Friend WithEvents tCountdown As System.Windows.Forms.Timer
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage

    Friend WithEvents Button13 As System.Windows.Forms.Button
    Friend WithEvents Button12 As System.Windows.Forms.Button
    Friend WithEvents cboSMCoord As System.Windows.Forms.ComboBox
    Friend WithEvents cboSMModems As System.Windows.Forms.ComboBox
    Friend WithEvents Button11 As System.Windows.Forms.Button
    Friend WithEvents cboWakePeriod As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBoxAdvanced As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents lblTextType As System.Windows.Forms.Label
    Friend WithEvents btnSetVal As System.Windows.Forms.Button

    Friend WithEvents txtNodetext As System.Windows.Forms.TextBox
    Friend WithEvents btnReadVal As System.Windows.Forms.Button
    Friend WithEvents lblSelNode As System.Windows.Forms.Label

    Friend WithEvents TreeView1 As System.Windows.Forms.TreeView
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents MapTree As System.Windows.Forms.TreeView
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents btnFilePath As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents txtFilePath As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents selRadioPanel As System.Windows.Forms.Panel
    Friend WithEvents BtnNext As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents DeleteSensorFileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox_radio As System.Windows.Forms.GroupBox
    Friend WithEvents ImageList2 As System.Windows.Forms.ImageList
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents OpenSensorFileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents Window_Panel As System.Windows.Forms.Panel
    Friend WithEvents btnAddNew As System.Windows.Forms.Button
    Friend WithEvents btnBattery As System.Windows.Forms.Button
    Friend WithEvents btnBroadcast As System.Windows.Forms.Button
    Friend WithEvents btnBroadcastWR As System.Windows.Forms.Button
    Friend WithEvents btnChangeHP As System.Windows.Forms.Button
    Friend WithEvents btnEdit As System.Windows.Forms.Button
    Friend WithEvents btnErase As System.Windows.Forms.Button
    Friend WithEvents btnExtract As System.Windows.Forms.Button
    Friend WithEvents btnInterval As System.Windows.Forms.Button
    Friend WithEvents btnLastDL As System.Windows.Forms.Button
    Friend WithEvents btnMode As System.Windows.Forms.Button
    Friend WithEvents btnPrev As System.Windows.Forms.Button
    Friend WithEvents btnSP10 As System.Windows.Forms.Button
    Friend WithEvents btnSendC As System.Windows.Forms.Button
    Friend WithEvents btnSync As System.Windows.Forms.Button
    Friend WithEvents btnWake As System.Windows.Forms.Button
    Friend WithEvents btndlogMode As System.Windows.Forms.Button
    Friend WithEvents chkShowPackets As System.Windows.Forms.CheckBox
    Friend WithEvents chkSound As System.Windows.Forms.CheckBox
    Friend WithEvents chkUpload As System.Windows.Forms.CheckBox
    Friend WithEvents cmdCheckSS As System.Windows.Forms.Button
    Friend WithEvents cmdDB_rssi As System.Windows.Forms.Button
    Friend WithEvents cmdInitialize As System.Windows.Forms.Button
    Friend WithEvents cmdND As System.Windows.Forms.Button
    Friend WithEvents cmdSaveAll As System.Windows.Forms.Button
    Friend WithEvents cmdSubmitSleep As System.Windows.Forms.Button
    Friend WithEvents dLOGPanel As System.Windows.Forms.Panel
    Friend WithEvents lblBattery As System.Windows.Forms.Label
    Friend WithEvents lblID As System.Windows.Forms.Label
    Friend WithEvents lblTperiod As System.Windows.Forms.Label
    Friend WithEvents lblWaitPeriod As System.Windows.Forms.Label
    Friend WithEvents lblmode As System.Windows.Forms.Label
    Friend WithEvents lblmycycle As System.Windows.Forms.Label
    Friend WithEvents lblsel As System.Windows.Forms.Label
    Friend WithEvents txtIP As System.Windows.Forms.TextBox
End Class
