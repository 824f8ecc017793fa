Imports System.IO
Imports System.IO.Ports
Imports System.Runtime.InteropServices
Imports System.Data.OleDb
Imports System.Net.Sockets
Imports System.Net.Mail

Partial Public Class dMESH
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(dMESH))
        Me.lblMessage = New System.Windows.Forms.Label
        Me.SecTimer = New System.Windows.Forms.Timer(Me.components)
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.btnDateFormat = New System.Windows.Forms.ToolStripDropDownButton
        Me.YYYYMMDDToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.MMDDYYYYToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DDMMYYYYToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.btnDelimiter = New System.Windows.Forms.ToolStripDropDownButton
        Me.CommaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TabToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripButton3 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripButton4 = New System.Windows.Forms.ToolStripButton
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.datatimer = New System.Windows.Forms.Timer(Me.components)
        Me.OpenFileDialog2 = New System.Windows.Forms.OpenFileDialog
        Me.TimerW = New System.Windows.Forms.Timer(Me.components)
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.SecTimer1 = New System.Windows.Forms.Timer(Me.components)
        Me.TimerTCP1 = New System.Windows.Forms.Timer(Me.components)
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.lblmesh = New System.Windows.Forms.Label
        Me.imgMstatus = New System.Windows.Forms.PictureBox
        Me.MyContextMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.DeleteRadioToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.wintimer = New System.Windows.Forms.Timer(Me.components)
        Me.tCountdown = New System.Windows.Forms.Timer(Me.components)
        Me.TabPage4 = New System.Windows.Forms.TabPage
        Me.Button13 = New System.Windows.Forms.Button
        Me.Button12 = New System.Windows.Forms.Button
        Me.cboSMCoord = New System.Windows.Forms.ComboBox
        Me.cboSMModems = New System.Windows.Forms.ComboBox
        Me.Button11 = New System.Windows.Forms.Button
        Me.cboWakePeriod = New System.Windows.Forms.ComboBox
        Me.GroupBoxAdvanced = New System.Windows.Forms.GroupBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.chkDisableWR = New System.Windows.Forms.CheckBox
        Me.chkSound = New System.Windows.Forms.CheckBox
        Me.chkShowLogfile = New System.Windows.Forms.CheckBox
        Me.chkShowPackets = New System.Windows.Forms.CheckBox
        Me.chkUseSerial = New System.Windows.Forms.CheckBox
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.btnBroadcast = New System.Windows.Forms.Button
        Me.btnBroadcastWR = New System.Windows.Forms.Button
        Me.cmdSaveAll = New System.Windows.Forms.Button
        Me.lblTextType = New System.Windows.Forms.Label
        Me.btnSetVal = New System.Windows.Forms.Button
        Me.txtNodetext = New System.Windows.Forms.TextBox
        Me.btnReadVal = New System.Windows.Forms.Button
        Me.lblSelNode = New System.Windows.Forms.Label
        Me.TreeView1 = New System.Windows.Forms.TreeView
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.Window_Panel = New System.Windows.Forms.Panel
        Me.txtLog = New System.Windows.Forms.RichTextBox
        Me.Message = New System.Windows.Forms.TextBox
        Me.GroupBox_radio = New System.Windows.Forms.GroupBox
        Me.btnChangeHP = New System.Windows.Forms.Button
        Me.cmdDB_rssi = New System.Windows.Forms.Button
        Me.btnSP10 = New System.Windows.Forms.Button
        Me.ImageList2 = New System.Windows.Forms.ImageList(Me.components)
        Me.cmdInitialize = New System.Windows.Forms.Button
        Me.cmdSubmitSleep = New System.Windows.Forms.Button
        Me.cmdCheckSS = New System.Windows.Forms.Button
        Me.lblWaitPeriod = New System.Windows.Forms.Label
        Me.cmdND = New System.Windows.Forms.Button
        Me.cmdNIbroadcast = New System.Windows.Forms.Button
        Me.Label7 = New System.Windows.Forms.Label
        Me.MapTree = New System.Windows.Forms.TreeView
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.btnLastDL = New System.Windows.Forms.Button
        Me.btndlogMode = New System.Windows.Forms.Button
        Me.btnFilePath = New System.Windows.Forms.Button
        Me.Button3 = New System.Windows.Forms.Button
        Me.txtFilePath = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.selRadioPanel = New System.Windows.Forms.Panel
        Me.txtAddress = New System.Windows.Forms.ComboBox
        Me.lblsel = New System.Windows.Forms.Label
        Me.lblCount = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar
        Me.dLOGPanel = New System.Windows.Forms.Panel
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.btnMode = New System.Windows.Forms.Button
        Me.btnWake = New System.Windows.Forms.Button
        Me.lblBattery = New System.Windows.Forms.Label
        Me.lblmV = New System.Windows.Forms.Label
        Me.lblmode = New System.Windows.Forms.Label
        Me.lblTperiod = New System.Windows.Forms.Label
        Me.lblnumreadings = New System.Windows.Forms.Label
        Me.lblID = New System.Windows.Forms.Label
        Me.btnBattery = New System.Windows.Forms.Button
        Me.btnSendC = New System.Windows.Forms.Button
        Me.btnSync = New System.Windows.Forms.Button
        Me.btnInterval = New System.Windows.Forms.Button
        Me.btnErase = New System.Windows.Forms.Button
        Me.btnExtract = New System.Windows.Forms.Button
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.chkSavelog = New System.Windows.Forms.CheckBox
        Me.txtIncoming = New System.Windows.Forms.TextBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Button1 = New System.Windows.Forms.Button
        Me.cboCOMs = New System.Windows.Forms.ComboBox
        Me.btnRefresh = New System.Windows.Forms.Button
        Me.lblselcom = New System.Windows.Forms.Label
        Me.btnDisconnect = New System.Windows.Forms.Button
        Me.lblgateway = New System.Windows.Forms.Label
        Me.txtPortNo = New System.Windows.Forms.TextBox
        Me.txtgport = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtIP = New System.Windows.Forms.TextBox
        Me.lbldLOGIP = New System.Windows.Forms.Label
        Me.lblPortNo = New System.Windows.Forms.Label
        Me.btnConnect = New System.Windows.Forms.Button
        Me.txtdLOGIP = New System.Windows.Forms.TextBox
        Me.btnAddNew = New System.Windows.Forms.Button
        Me.chkUpload = New System.Windows.Forms.CheckBox
        Me.btnEdit = New System.Windows.Forms.Button
        Me.btnPrev = New System.Windows.Forms.Button
        Me.BtnNext = New System.Windows.Forms.Button
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.OpenSensorFileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DeleteSensorFileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TimerTCP2 = New System.Windows.Forms.Timer(Me.components)
        Me.lblmycycle = New System.Windows.Forms.Label
        Me.OpenFileDialog3 = New System.Windows.Forms.OpenFileDialog
        Me.ToolStrip1.SuspendLayout()
        CType(Me.imgMstatus, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MyContextMenu.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.GroupBoxAdvanced.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.Window_Panel.SuspendLayout()
        Me.GroupBox_radio.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.selRadioPanel.SuspendLayout()
        Me.dLOGPanel.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblMessage
        '
        Me.lblMessage.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblMessage.Font = New System.Drawing.Font("Trebuchet MS", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMessage.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblMessage.Location = New System.Drawing.Point(4, 0)
        Me.lblMessage.Name = "lblMessage"
        Me.lblMessage.Size = New System.Drawing.Size(500, 38)
        Me.lblMessage.TabIndex = 13
        Me.lblMessage.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'SecTimer
        '
        Me.SecTimer.Interval = 3000
        '
        'ToolStrip1
        '
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnDateFormat, Me.ToolStripSeparator1, Me.btnDelimiter, Me.ToolStripSeparator2, Me.ToolStripButton1, Me.ToolStripSeparator3, Me.ToolStripButton2, Me.ToolStripSeparator4, Me.ToolStripButton3, Me.ToolStripSeparator5, Me.ToolStripButton4})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1008, 25)
        Me.ToolStrip1.TabIndex = 22
        Me.ToolStrip1.Text = "ToolStrip1"
        Me.ToolStrip1.Visible = False
        '
        'btnDateFormat
        '
        Me.btnDateFormat.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.YYYYMMDDToolStripMenuItem, Me.MMDDYYYYToolStripMenuItem, Me.DDMMYYYYToolStripMenuItem})
        Me.btnDateFormat.Image = CType(resources.GetObject("btnDateFormat.Image"), System.Drawing.Image)
        Me.btnDateFormat.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnDateFormat.Name = "btnDateFormat"
        Me.btnDateFormat.Size = New System.Drawing.Size(101, 22)
        Me.btnDateFormat.Text = "Date Format"
        '
        'YYYYMMDDToolStripMenuItem
        '
        Me.YYYYMMDDToolStripMenuItem.Checked = True
        Me.YYYYMMDDToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.YYYYMMDDToolStripMenuItem.Name = "YYYYMMDDToolStripMenuItem"
        Me.YYYYMMDDToolStripMenuItem.Size = New System.Drawing.Size(150, 22)
        Me.YYYYMMDDToolStripMenuItem.Text = "YYYY/MM/DD"
        '
        'MMDDYYYYToolStripMenuItem
        '
        Me.MMDDYYYYToolStripMenuItem.Name = "MMDDYYYYToolStripMenuItem"
        Me.MMDDYYYYToolStripMenuItem.Size = New System.Drawing.Size(150, 22)
        Me.MMDDYYYYToolStripMenuItem.Text = "MM/DD/YYYY"
        '
        'DDMMYYYYToolStripMenuItem
        '
        Me.DDMMYYYYToolStripMenuItem.Name = "DDMMYYYYToolStripMenuItem"
        Me.DDMMYYYYToolStripMenuItem.Size = New System.Drawing.Size(150, 22)
        Me.DDMMYYYYToolStripMenuItem.Text = "DD/MM/YYYY"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'btnDelimiter
        '
        Me.btnDelimiter.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CommaToolStripMenuItem, Me.TabToolStripMenuItem})
        Me.btnDelimiter.Image = CType(resources.GetObject("btnDelimiter.Image"), System.Drawing.Image)
        Me.btnDelimiter.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnDelimiter.Name = "btnDelimiter"
        Me.btnDelimiter.Size = New System.Drawing.Size(84, 22)
        Me.btnDelimiter.Text = "Delimiter"
        '
        'CommaToolStripMenuItem
        '
        Me.CommaToolStripMenuItem.Checked = True
        Me.CommaToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CommaToolStripMenuItem.Name = "CommaToolStripMenuItem"
        Me.CommaToolStripMenuItem.Size = New System.Drawing.Size(117, 22)
        Me.CommaToolStripMenuItem.Text = "Comma"
        '
        'TabToolStripMenuItem
        '
        Me.TabToolStripMenuItem.Name = "TabToolStripMenuItem"
        Me.TabToolStripMenuItem.Size = New System.Drawing.Size(117, 22)
        Me.TabToolStripMenuItem.Text = "Tab"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.Image = CType(resources.GetObject("ToolStripButton1.Image"), System.Drawing.Image)
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(63, 22)
        Me.ToolStripButton1.Text = "Import"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.Image = CType(resources.GetObject("ToolStripButton2.Image"), System.Drawing.Image)
        Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(104, 22)
        Me.ToolStripButton2.Text = "View EventLog"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripButton3
        '
        Me.ToolStripButton3.Image = CType(resources.GetObject("ToolStripButton3.Image"), System.Drawing.Image)
        Me.ToolStripButton3.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton3.Name = "ToolStripButton3"
        Me.ToolStripButton3.Size = New System.Drawing.Size(98, 22)
        Me.ToolStripButton3.Text = "About d-LOG"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripButton4
        '
        Me.ToolStripButton4.Image = CType(resources.GetObject("ToolStripButton4.Image"), System.Drawing.Image)
        Me.ToolStripButton4.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton4.Name = "ToolStripButton4"
        Me.ToolStripButton4.Size = New System.Drawing.Size(156, 22)
        Me.ToolStripButton4.Text = "Install VCP (COM) Driver"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'datatimer
        '
        Me.datatimer.Interval = 5000
        '
        'OpenFileDialog2
        '
        Me.OpenFileDialog2.Filter = """Text files (*.txt)|*.txt"
        Me.OpenFileDialog2.Title = "Select text file to be parsed by d-LOG"
        '
        'TimerW
        '
        Me.TimerW.Interval = 10000
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 125
        '
        'SecTimer1
        '
        Me.SecTimer1.Interval = 10000
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "transmit_green.gif")
        Me.ImageList1.Images.SetKeyName(1, "transmit_red.gif")
        Me.ImageList1.Images.SetKeyName(2, "transmit_blue.gif")
        Me.ImageList1.Images.SetKeyName(3, "cog.gif")
        Me.ImageList1.Images.SetKeyName(4, "connect.png")
        Me.ImageList1.Images.SetKeyName(5, "folder_explore.gif")
        Me.ImageList1.Images.SetKeyName(6, "slug.png")
        Me.ImageList1.Images.SetKeyName(7, "radiobox.png")
        Me.ImageList1.Images.SetKeyName(8, "folder_edit.png")
        Me.ImageList1.Images.SetKeyName(9, "3notepad.bmp")
        Me.ImageList1.Images.SetKeyName(10, "xctu.png")
        Me.ImageList1.Images.SetKeyName(11, "1radio.bmp")
        Me.ImageList1.Images.SetKeyName(12, "signal_darkblue16.png")
        Me.ImageList1.Images.SetKeyName(13, "stock_connect.png")
        Me.ImageList1.Images.SetKeyName(14, "transmit_blue.gif")
        Me.ImageList1.Images.SetKeyName(15, "tibbo.png")
        Me.ImageList1.Images.SetKeyName(16, "purple_nodes.gif")
        Me.ImageList1.Images.SetKeyName(17, "gateway3.png")
        Me.ImageList1.Images.SetKeyName(18, "single_radio_waves.gif")
        Me.ImageList1.Images.SetKeyName(19, "single_radio_z.gif")
        Me.ImageList1.Images.SetKeyName(20, "slug_green.png")
        Me.ImageList1.Images.SetKeyName(21, "slug_yellow.png")
        Me.ImageList1.Images.SetKeyName(22, "slug.png")
        '
        'lblmesh
        '
        Me.lblmesh.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblmesh.Font = New System.Drawing.Font("Trebuchet MS", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblmesh.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblmesh.Location = New System.Drawing.Point(530, 0)
        Me.lblmesh.Name = "lblmesh"
        Me.lblmesh.Size = New System.Drawing.Size(243, 38)
        Me.lblmesh.TabIndex = 56
        Me.lblmesh.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'imgMstatus
        '
        Me.imgMstatus.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.imgMstatus.Location = New System.Drawing.Point(510, 12)
        Me.imgMstatus.Name = "imgMstatus"
        Me.imgMstatus.Size = New System.Drawing.Size(23, 26)
        Me.imgMstatus.TabIndex = 57
        Me.imgMstatus.TabStop = False
        '
        'MyContextMenu
        '
        Me.MyContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DeleteRadioToolStripMenuItem})
        Me.MyContextMenu.Name = "mnuTextFile"
        Me.MyContextMenu.Size = New System.Drawing.Size(141, 26)
        '
        'DeleteRadioToolStripMenuItem
        '
        Me.DeleteRadioToolStripMenuItem.Name = "DeleteRadioToolStripMenuItem"
        Me.DeleteRadioToolStripMenuItem.Size = New System.Drawing.Size(140, 22)
        Me.DeleteRadioToolStripMenuItem.Text = "Delete Radio"
        '
        'wintimer
        '
        Me.wintimer.Interval = 1000
        '
        'tCountdown
        '
        Me.tCountdown.Interval = 1000
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.Button13)
        Me.TabPage4.Controls.Add(Me.Button12)
        Me.TabPage4.Controls.Add(Me.cboSMCoord)
        Me.TabPage4.Controls.Add(Me.cboSMModems)
        Me.TabPage4.Controls.Add(Me.Button11)
        Me.TabPage4.Controls.Add(Me.cboWakePeriod)
        Me.TabPage4.Controls.Add(Me.GroupBoxAdvanced)
        Me.TabPage4.ImageIndex = 7
        Me.TabPage4.Location = New System.Drawing.Point(4, 34)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(993, 584)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "Radio Settings"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'Button13
        '
        Me.Button13.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button13.Image = CType(resources.GetObject("Button13.Image"), System.Drawing.Image)
        Me.Button13.Location = New System.Drawing.Point(793, 71)
        Me.Button13.Name = "Button13"
        Me.Button13.Size = New System.Drawing.Size(60, 50)
        Me.Button13.TabIndex = 99
        Me.Button13.Text = "Submit"
        Me.Button13.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button13.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.Button13.UseVisualStyleBackColor = True
        Me.Button13.Visible = False
        '
        'Button12
        '
        Me.Button12.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button12.Image = CType(resources.GetObject("Button12.Image"), System.Drawing.Image)
        Me.Button12.Location = New System.Drawing.Point(793, 11)
        Me.Button12.Name = "Button12"
        Me.Button12.Size = New System.Drawing.Size(60, 50)
        Me.Button12.TabIndex = 98
        Me.Button12.Text = "Submit"
        Me.Button12.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button12.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.Button12.UseVisualStyleBackColor = True
        Me.Button12.Visible = False
        '
        'cboSMCoord
        '
        Me.cboSMCoord.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboSMCoord.FormattingEnabled = True
        Me.cboSMCoord.Location = New System.Drawing.Point(645, 26)
        Me.cboSMCoord.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cboSMCoord.Name = "cboSMCoord"
        Me.cboSMCoord.Size = New System.Drawing.Size(142, 26)
        Me.cboSMCoord.TabIndex = 97
        Me.cboSMCoord.Visible = False
        '
        'cboSMModems
        '
        Me.cboSMModems.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboSMModems.FormattingEnabled = True
        Me.cboSMModems.Location = New System.Drawing.Point(645, 88)
        Me.cboSMModems.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cboSMModems.Name = "cboSMModems"
        Me.cboSMModems.Size = New System.Drawing.Size(142, 26)
        Me.cboSMModems.TabIndex = 96
        Me.cboSMModems.Visible = False
        '
        'Button11
        '
        Me.Button11.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button11.Image = CType(resources.GetObject("Button11.Image"), System.Drawing.Image)
        Me.Button11.Location = New System.Drawing.Point(545, 36)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(60, 50)
        Me.Button11.TabIndex = 95
        Me.Button11.Text = "Submit"
        Me.Button11.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button11.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.Button11.UseVisualStyleBackColor = True
        Me.Button11.Visible = False
        '
        'cboWakePeriod
        '
        Me.cboWakePeriod.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboWakePeriod.FormattingEnabled = True
        Me.cboWakePeriod.Location = New System.Drawing.Point(397, 51)
        Me.cboWakePeriod.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cboWakePeriod.Name = "cboWakePeriod"
        Me.cboWakePeriod.Size = New System.Drawing.Size(142, 26)
        Me.cboWakePeriod.TabIndex = 94
        Me.cboWakePeriod.Visible = False
        '
        'GroupBoxAdvanced
        '
        Me.GroupBoxAdvanced.Controls.Add(Me.GroupBox2)
        Me.GroupBoxAdvanced.Controls.Add(Me.GroupBox4)
        Me.GroupBoxAdvanced.Controls.Add(Me.TreeView1)
        Me.GroupBoxAdvanced.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBoxAdvanced.Location = New System.Drawing.Point(6, 61)
        Me.GroupBoxAdvanced.Name = "GroupBoxAdvanced"
        Me.GroupBoxAdvanced.Size = New System.Drawing.Size(353, 523)
        Me.GroupBoxAdvanced.TabIndex = 93
        Me.GroupBoxAdvanced.TabStop = False
        Me.GroupBoxAdvanced.Text = "Advanced Settings"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.chkDisableWR)
        Me.GroupBox2.Controls.Add(Me.chkSound)
        Me.GroupBox2.Controls.Add(Me.chkShowLogfile)
        Me.GroupBox2.Controls.Add(Me.chkShowPackets)
        Me.GroupBox2.Controls.Add(Me.chkUseSerial)
        Me.GroupBox2.Location = New System.Drawing.Point(5, 413)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(342, 101)
        Me.GroupBox2.TabIndex = 4
        Me.GroupBox2.TabStop = False
        '
        'chkDisableWR
        '
        Me.chkDisableWR.AutoSize = True
        Me.chkDisableWR.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkDisableWR.Location = New System.Drawing.Point(167, 73)
        Me.chkDisableWR.Name = "chkDisableWR"
        Me.chkDisableWR.Size = New System.Drawing.Size(168, 22)
        Me.chkDisableWR.TabIndex = 5
        Me.chkDisableWR.Text = "Disable Sleep Period WR"
        Me.chkDisableWR.UseVisualStyleBackColor = True
        '
        'chkSound
        '
        Me.chkSound.AutoSize = True
        Me.chkSound.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSound.Location = New System.Drawing.Point(167, 45)
        Me.chkSound.Name = "chkSound"
        Me.chkSound.Size = New System.Drawing.Size(104, 22)
        Me.chkSound.TabIndex = 3
        Me.chkSound.Text = "Enable Sound"
        Me.chkSound.UseVisualStyleBackColor = True
        '
        'chkShowLogfile
        '
        Me.chkShowLogfile.AutoSize = True
        Me.chkShowLogfile.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkShowLogfile.Location = New System.Drawing.Point(6, 73)
        Me.chkShowLogfile.Name = "chkShowLogfile"
        Me.chkShowLogfile.Size = New System.Drawing.Size(101, 22)
        Me.chkShowLogfile.TabIndex = 2
        Me.chkShowLogfile.Text = "Show Logfile"
        Me.chkShowLogfile.UseVisualStyleBackColor = True
        '
        'chkShowPackets
        '
        Me.chkShowPackets.AutoSize = True
        Me.chkShowPackets.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkShowPackets.Location = New System.Drawing.Point(6, 45)
        Me.chkShowPackets.Name = "chkShowPackets"
        Me.chkShowPackets.Size = New System.Drawing.Size(142, 22)
        Me.chkShowPackets.TabIndex = 1
        Me.chkShowPackets.Text = "Show Radio Packets"
        Me.chkShowPackets.UseVisualStyleBackColor = True
        '
        'chkUseSerial
        '
        Me.chkUseSerial.AutoSize = True
        Me.chkUseSerial.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkUseSerial.Location = New System.Drawing.Point(6, 17)
        Me.chkUseSerial.Name = "chkUseSerial"
        Me.chkUseSerial.Size = New System.Drawing.Size(154, 22)
        Me.chkUseSerial.TabIndex = 0
        Me.chkUseSerial.Text = "Use Serial Connection"
        Me.chkUseSerial.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.btnBroadcast)
        Me.GroupBox4.Controls.Add(Me.btnBroadcastWR)
        Me.GroupBox4.Controls.Add(Me.cmdSaveAll)
        Me.GroupBox4.Controls.Add(Me.lblTextType)
        Me.GroupBox4.Controls.Add(Me.btnSetVal)
        Me.GroupBox4.Controls.Add(Me.txtNodetext)
        Me.GroupBox4.Controls.Add(Me.btnReadVal)
        Me.GroupBox4.Controls.Add(Me.lblSelNode)
        Me.GroupBox4.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox4.Location = New System.Drawing.Point(9, 229)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(331, 186)
        Me.GroupBox4.TabIndex = 3
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Read/Write Values:"
        '
        'btnBroadcast
        '
        Me.btnBroadcast.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBroadcast.Location = New System.Drawing.Point(233, 52)
        Me.btnBroadcast.Name = "btnBroadcast"
        Me.btnBroadcast.Size = New System.Drawing.Size(92, 25)
        Me.btnBroadcast.TabIndex = 67
        Me.btnBroadcast.Text = "Broadcast WR"
        Me.btnBroadcast.Visible = False
        '
        'btnBroadcastWR
        '
        Me.btnBroadcastWR.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBroadcastWR.Location = New System.Drawing.Point(152, 148)
        Me.btnBroadcastWR.Name = "btnBroadcastWR"
        Me.btnBroadcastWR.Size = New System.Drawing.Size(123, 30)
        Me.btnBroadcastWR.TabIndex = 66
        Me.btnBroadcastWR.Text = "Broadcast WR"
        '
        'cmdSaveAll
        '
        Me.cmdSaveAll.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSaveAll.Location = New System.Drawing.Point(23, 148)
        Me.cmdSaveAll.Name = "cmdSaveAll"
        Me.cmdSaveAll.Size = New System.Drawing.Size(123, 30)
        Me.cmdSaveAll.TabIndex = 65
        Me.cmdSaveAll.Text = "Save Values (WR)"
        '
        'lblTextType
        '
        Me.lblTextType.AutoSize = True
        Me.lblTextType.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTextType.Location = New System.Drawing.Point(68, 63)
        Me.lblTextType.Name = "lblTextType"
        Me.lblTextType.Size = New System.Drawing.Size(182, 18)
        Me.lblTextType.TabIndex = 64
        Me.lblTextType.Text = "Enter Hex Values (no spaces):"
        '
        'btnSetVal
        '
        Me.btnSetVal.Location = New System.Drawing.Point(152, 112)
        Me.btnSetVal.Name = "btnSetVal"
        Me.btnSetVal.Size = New System.Drawing.Size(123, 30)
        Me.btnSetVal.TabIndex = 63
        Me.btnSetVal.Text = "Submit Value"
        Me.btnSetVal.UseVisualStyleBackColor = True
        '
        'txtNodetext
        '
        Me.txtNodetext.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNodetext.Location = New System.Drawing.Point(65, 83)
        Me.txtNodetext.Name = "txtNodetext"
        Me.txtNodetext.Size = New System.Drawing.Size(188, 23)
        Me.txtNodetext.TabIndex = 62
        '
        'btnReadVal
        '
        Me.btnReadVal.Enabled = False
        Me.btnReadVal.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnReadVal.Location = New System.Drawing.Point(23, 112)
        Me.btnReadVal.Name = "btnReadVal"
        Me.btnReadVal.Size = New System.Drawing.Size(123, 30)
        Me.btnReadVal.TabIndex = 61
        Me.btnReadVal.Text = "Read Value"
        '
        'lblSelNode
        '
        Me.lblSelNode.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSelNode.Location = New System.Drawing.Point(6, 19)
        Me.lblSelNode.Name = "lblSelNode"
        Me.lblSelNode.Size = New System.Drawing.Size(319, 39)
        Me.lblSelNode.TabIndex = 0
        Me.lblSelNode.Text = "Click command in the tree above to select it, then read or write a value below"
        '
        'TreeView1
        '
        Me.TreeView1.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TreeView1.HideSelection = False
        Me.TreeView1.ImageIndex = 10
        Me.TreeView1.ImageList = Me.ImageList1
        Me.TreeView1.Location = New System.Drawing.Point(6, 22)
        Me.TreeView1.Name = "TreeView1"
        Me.TreeView1.SelectedImageIndex = 10
        Me.TreeView1.ShowNodeToolTips = True
        Me.TreeView1.Size = New System.Drawing.Size(334, 201)
        Me.TreeView1.TabIndex = 2
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.Window_Panel)
        Me.TabPage3.Controls.Add(Me.GroupBox_radio)
        Me.TabPage3.Controls.Add(Me.Label7)
        Me.TabPage3.Controls.Add(Me.MapTree)
        Me.TabPage3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TabPage3.ImageIndex = 14
        Me.TabPage3.Location = New System.Drawing.Point(4, 34)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(993, 584)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Wireless Mesh"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'Window_Panel
        '
        Me.Window_Panel.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Window_Panel.Controls.Add(Me.txtLog)
        Me.Window_Panel.Controls.Add(Me.Message)
        Me.Window_Panel.Location = New System.Drawing.Point(364, 138)
        Me.Window_Panel.Name = "Window_Panel"
        Me.Window_Panel.Size = New System.Drawing.Size(623, 437)
        Me.Window_Panel.TabIndex = 86
        '
        'txtLog
        '
        Me.txtLog.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtLog.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLog.HideSelection = False
        Me.txtLog.Location = New System.Drawing.Point(3, 4)
        Me.txtLog.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtLog.Name = "txtLog"
        Me.txtLog.Size = New System.Drawing.Size(596, 417)
        Me.txtLog.TabIndex = 57
        Me.txtLog.Text = ""
        Me.txtLog.Visible = False
        '
        'Message
        '
        Me.Message.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Message.BackColor = System.Drawing.Color.White
        Me.Message.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Message.Location = New System.Drawing.Point(3, 3)
        Me.Message.Multiline = True
        Me.Message.Name = "Message"
        Me.Message.ReadOnly = True
        Me.Message.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.Message.Size = New System.Drawing.Size(617, 418)
        Me.Message.TabIndex = 58
        '
        'GroupBox_radio
        '
        Me.GroupBox_radio.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GroupBox_radio.Controls.Add(Me.btnChangeHP)
        Me.GroupBox_radio.Controls.Add(Me.cmdDB_rssi)
        Me.GroupBox_radio.Controls.Add(Me.btnSP10)
        Me.GroupBox_radio.Controls.Add(Me.cmdInitialize)
        Me.GroupBox_radio.Controls.Add(Me.cmdSubmitSleep)
        Me.GroupBox_radio.Controls.Add(Me.cmdCheckSS)
        Me.GroupBox_radio.Controls.Add(Me.lblWaitPeriod)
        Me.GroupBox_radio.Controls.Add(Me.cmdND)
        Me.GroupBox_radio.Controls.Add(Me.cmdNIbroadcast)
        Me.GroupBox_radio.Location = New System.Drawing.Point(3, 153)
        Me.GroupBox_radio.Name = "GroupBox_radio"
        Me.GroupBox_radio.Size = New System.Drawing.Size(352, 422)
        Me.GroupBox_radio.TabIndex = 85
        Me.GroupBox_radio.TabStop = False
        '
        'btnChangeHP
        '
        Me.btnChangeHP.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnChangeHP.Image = CType(resources.GetObject("btnChangeHP.Image"), System.Drawing.Image)
        Me.btnChangeHP.Location = New System.Drawing.Point(184, 326)
        Me.btnChangeHP.Name = "btnChangeHP"
        Me.btnChangeHP.Size = New System.Drawing.Size(127, 80)
        Me.btnChangeHP.TabIndex = 90
        Me.btnChangeHP.Text = "Radio HP"
        Me.btnChangeHP.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnChangeHP.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnChangeHP.UseVisualStyleBackColor = True
        '
        'cmdDB_rssi
        '
        Me.cmdDB_rssi.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDB_rssi.Image = CType(resources.GetObject("cmdDB_rssi.Image"), System.Drawing.Image)
        Me.cmdDB_rssi.Location = New System.Drawing.Point(34, 326)
        Me.cmdDB_rssi.Name = "cmdDB_rssi"
        Me.cmdDB_rssi.Size = New System.Drawing.Size(127, 80)
        Me.cmdDB_rssi.TabIndex = 89
        Me.cmdDB_rssi.Text = "RSSI Broadcast"
        Me.cmdDB_rssi.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdDB_rssi.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.cmdDB_rssi.UseVisualStyleBackColor = True
        '
        'btnSP10
        '
        Me.btnSP10.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSP10.ImageIndex = 4
        Me.btnSP10.ImageList = Me.ImageList2
        Me.btnSP10.Location = New System.Drawing.Point(184, 241)
        Me.btnSP10.Name = "btnSP10"
        Me.btnSP10.Size = New System.Drawing.Size(127, 80)
        Me.btnSP10.TabIndex = 88
        Me.btnSP10.Text = "Test Mode"
        Me.btnSP10.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnSP10.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnSP10.UseVisualStyleBackColor = True
        '
        'ImageList2
        '
        Me.ImageList2.ImageStream = CType(resources.GetObject("ImageList2.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList2.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList2.Images.SetKeyName(0, "check status.gif")
        Me.ImageList2.Images.SetKeyName(1, "initialize.gif")
        Me.ImageList2.Images.SetKeyName(2, "Node discover.gif")
        Me.ImageList2.Images.SetKeyName(3, "Redeploy.gif")
        Me.ImageList2.Images.SetKeyName(4, "setperiod.gif")
        Me.ImageList2.Images.SetKeyName(5, "SLEEP MESH.gif")
        Me.ImageList2.Images.SetKeyName(6, "wake mesh 2.gif")
        Me.ImageList2.Images.SetKeyName(7, "set period.gif")
        '
        'cmdInitialize
        '
        Me.cmdInitialize.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdInitialize.Image = CType(resources.GetObject("cmdInitialize.Image"), System.Drawing.Image)
        Me.cmdInitialize.Location = New System.Drawing.Point(34, 241)
        Me.cmdInitialize.Name = "cmdInitialize"
        Me.cmdInitialize.Size = New System.Drawing.Size(127, 80)
        Me.cmdInitialize.TabIndex = 87
        Me.cmdInitialize.Text = ":Z Broadcast"
        Me.cmdInitialize.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdInitialize.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.cmdInitialize.UseVisualStyleBackColor = True
        '
        'cmdSubmitSleep
        '
        Me.cmdSubmitSleep.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSubmitSleep.ImageIndex = 4
        Me.cmdSubmitSleep.ImageList = Me.ImageList2
        Me.cmdSubmitSleep.Location = New System.Drawing.Point(184, 155)
        Me.cmdSubmitSleep.Name = "cmdSubmitSleep"
        Me.cmdSubmitSleep.Size = New System.Drawing.Size(127, 80)
        Me.cmdSubmitSleep.TabIndex = 79
        Me.cmdSubmitSleep.Text = "Radio Cycle"
        Me.cmdSubmitSleep.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdSubmitSleep.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.cmdSubmitSleep.UseVisualStyleBackColor = True
        '
        'cmdCheckSS
        '
        Me.cmdCheckSS.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCheckSS.ImageIndex = 0
        Me.cmdCheckSS.ImageList = Me.ImageList2
        Me.cmdCheckSS.Location = New System.Drawing.Point(34, 155)
        Me.cmdCheckSS.Name = "cmdCheckSS"
        Me.cmdCheckSS.Size = New System.Drawing.Size(127, 80)
        Me.cmdCheckSS.TabIndex = 77
        Me.cmdCheckSS.Text = "Check Status"
        Me.cmdCheckSS.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdCheckSS.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.cmdCheckSS.UseVisualStyleBackColor = True
        '
        'lblWaitPeriod
        '
        Me.lblWaitPeriod.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblWaitPeriod.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWaitPeriod.ForeColor = System.Drawing.Color.Red
        Me.lblWaitPeriod.Location = New System.Drawing.Point(6, 19)
        Me.lblWaitPeriod.Name = "lblWaitPeriod"
        Me.lblWaitPeriod.Size = New System.Drawing.Size(338, 41)
        Me.lblWaitPeriod.TabIndex = 68
        '
        'cmdND
        '
        Me.cmdND.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdND.ImageIndex = 2
        Me.cmdND.ImageList = Me.ImageList2
        Me.cmdND.Location = New System.Drawing.Point(184, 69)
        Me.cmdND.Name = "cmdND"
        Me.cmdND.Size = New System.Drawing.Size(127, 80)
        Me.cmdND.TabIndex = 67
        Me.cmdND.Text = "Node Discover"
        Me.cmdND.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdND.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.cmdND.UseVisualStyleBackColor = True
        '
        'cmdNIbroadcast
        '
        Me.cmdNIbroadcast.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdNIbroadcast.Image = CType(resources.GetObject("cmdNIbroadcast.Image"), System.Drawing.Image)
        Me.cmdNIbroadcast.Location = New System.Drawing.Point(34, 69)
        Me.cmdNIbroadcast.Name = "cmdNIbroadcast"
        Me.cmdNIbroadcast.Size = New System.Drawing.Size(127, 80)
        Me.cmdNIbroadcast.TabIndex = 66
        Me.cmdNIbroadcast.Text = "Node Identifier"
        Me.cmdNIbroadcast.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdNIbroadcast.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.cmdNIbroadcast.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(3, 3)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(282, 18)
        Me.Label7.TabIndex = 74
        Me.Label7.Text = "Right-click on treeview items for more options"
        '
        'MapTree
        '
        Me.MapTree.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.MapTree.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MapTree.ImageIndex = 9
        Me.MapTree.ImageList = Me.ImageList1
        Me.MapTree.Location = New System.Drawing.Point(6, 24)
        Me.MapTree.Name = "MapTree"
        Me.MapTree.SelectedImageIndex = 9
        Me.MapTree.Size = New System.Drawing.Size(349, 131)
        Me.MapTree.TabIndex = 0
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.btnLastDL)
        Me.TabPage2.Controls.Add(Me.btndlogMode)
        Me.TabPage2.Controls.Add(Me.btnFilePath)
        Me.TabPage2.Controls.Add(Me.Button3)
        Me.TabPage2.Controls.Add(Me.txtFilePath)
        Me.TabPage2.Controls.Add(Me.Label1)
        Me.TabPage2.Controls.Add(Me.selRadioPanel)
        Me.TabPage2.Controls.Add(Me.lblCount)
        Me.TabPage2.Controls.Add(Me.Label2)
        Me.TabPage2.Controls.Add(Me.ProgressBar1)
        Me.TabPage2.Controls.Add(Me.dLOGPanel)
        Me.TabPage2.ImageIndex = 6
        Me.TabPage2.Location = New System.Drawing.Point(4, 34)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(993, 584)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "d-LOG"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'btnLastDL
        '
        Me.btnLastDL.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLastDL.Image = CType(resources.GetObject("btnLastDL.Image"), System.Drawing.Image)
        Me.btnLastDL.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnLastDL.Location = New System.Drawing.Point(733, 73)
        Me.btnLastDL.Name = "btnLastDL"
        Me.btnLastDL.Size = New System.Drawing.Size(111, 61)
        Me.btnLastDL.TabIndex = 75
        Me.btnLastDL.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnLastDL.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnLastDL.UseVisualStyleBackColor = True
        '
        'btndlogMode
        '
        Me.btndlogMode.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btndlogMode.Image = CType(resources.GetObject("btndlogMode.Image"), System.Drawing.Image)
        Me.btndlogMode.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btndlogMode.Location = New System.Drawing.Point(606, 73)
        Me.btndlogMode.Name = "btndlogMode"
        Me.btndlogMode.Size = New System.Drawing.Size(111, 61)
        Me.btndlogMode.TabIndex = 74
        Me.btndlogMode.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btndlogMode.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btndlogMode.UseVisualStyleBackColor = True
        '
        'btnFilePath
        '
        Me.btnFilePath.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFilePath.Image = CType(resources.GetObject("btnFilePath.Image"), System.Drawing.Image)
        Me.btnFilePath.Location = New System.Drawing.Point(370, 73)
        Me.btnFilePath.Name = "btnFilePath"
        Me.btnFilePath.Size = New System.Drawing.Size(100, 61)
        Me.btnFilePath.TabIndex = 73
        Me.btnFilePath.Text = "Edit Filepath"
        Me.btnFilePath.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnFilePath.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnFilePath.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button3.Image = CType(resources.GetObject("Button3.Image"), System.Drawing.Image)
        Me.Button3.Location = New System.Drawing.Point(490, 73)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(100, 61)
        Me.Button3.TabIndex = 70
        Me.Button3.Text = "View Datafiles"
        Me.Button3.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button3.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.Button3.UseVisualStyleBackColor = True
        '
        'txtFilePath
        '
        Me.txtFilePath.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFilePath.Location = New System.Drawing.Point(367, 31)
        Me.txtFilePath.Name = "txtFilePath"
        Me.txtFilePath.Size = New System.Drawing.Size(449, 43)
        Me.txtFilePath.TabIndex = 69
        Me.txtFilePath.Text = "directory"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(367, 13)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(123, 18)
        Me.Label1.TabIndex = 68
        Me.Label1.Text = "Datafiles saving to:"
        '
        'selRadioPanel
        '
        Me.selRadioPanel.Controls.Add(Me.txtAddress)
        Me.selRadioPanel.Controls.Add(Me.lblsel)
        Me.selRadioPanel.Location = New System.Drawing.Point(0, 6)
        Me.selRadioPanel.Name = "selRadioPanel"
        Me.selRadioPanel.Size = New System.Drawing.Size(340, 59)
        Me.selRadioPanel.TabIndex = 61
        '
        'txtAddress
        '
        Me.txtAddress.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAddress.FormattingEnabled = True
        Me.txtAddress.Location = New System.Drawing.Point(9, 22)
        Me.txtAddress.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtAddress.Name = "txtAddress"
        Me.txtAddress.Size = New System.Drawing.Size(328, 26)
        Me.txtAddress.TabIndex = 35
        '
        'lblsel
        '
        Me.lblsel.AutoSize = True
        Me.lblsel.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblsel.Location = New System.Drawing.Point(9, 0)
        Me.lblsel.Name = "lblsel"
        Me.lblsel.Size = New System.Drawing.Size(151, 18)
        Me.lblsel.TabIndex = 36
        Me.lblsel.Text = "Select Wireless Logger:"
        '
        'lblCount
        '
        Me.lblCount.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblCount.AutoSize = True
        Me.lblCount.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCount.Location = New System.Drawing.Point(100, 534)
        Me.lblCount.Name = "lblCount"
        Me.lblCount.Size = New System.Drawing.Size(15, 18)
        Me.lblCount.TabIndex = 58
        Me.lblCount.Text = "0"
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(3, 534)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(97, 18)
        Me.Label2.TabIndex = 57
        Me.Label2.Text = "Reading Count:"
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ProgressBar1.Location = New System.Drawing.Point(3, 555)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(987, 26)
        Me.ProgressBar1.TabIndex = 56
        '
        'dLOGPanel
        '
        Me.dLOGPanel.Controls.Add(Me.GroupBox3)
        Me.dLOGPanel.Location = New System.Drawing.Point(3, 71)
        Me.dLOGPanel.Name = "dLOGPanel"
        Me.dLOGPanel.Size = New System.Drawing.Size(343, 460)
        Me.dLOGPanel.TabIndex = 55
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.btnMode)
        Me.GroupBox3.Controls.Add(Me.btnWake)
        Me.GroupBox3.Controls.Add(Me.lblBattery)
        Me.GroupBox3.Controls.Add(Me.lblmV)
        Me.GroupBox3.Controls.Add(Me.lblmode)
        Me.GroupBox3.Controls.Add(Me.lblTperiod)
        Me.GroupBox3.Controls.Add(Me.lblnumreadings)
        Me.GroupBox3.Controls.Add(Me.lblID)
        Me.GroupBox3.Controls.Add(Me.btnBattery)
        Me.GroupBox3.Controls.Add(Me.btnSendC)
        Me.GroupBox3.Controls.Add(Me.btnSync)
        Me.GroupBox3.Controls.Add(Me.btnInterval)
        Me.GroupBox3.Controls.Add(Me.btnErase)
        Me.GroupBox3.Controls.Add(Me.btnExtract)
        Me.GroupBox3.Location = New System.Drawing.Point(3, -10)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(337, 467)
        Me.GroupBox3.TabIndex = 0
        Me.GroupBox3.TabStop = False
        '
        'btnMode
        '
        Me.btnMode.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMode.Image = CType(resources.GetObject("btnMode.Image"), System.Drawing.Image)
        Me.btnMode.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnMode.Location = New System.Drawing.Point(186, 289)
        Me.btnMode.Name = "btnMode"
        Me.btnMode.Size = New System.Drawing.Size(113, 75)
        Me.btnMode.TabIndex = 74
        Me.btnMode.Text = "Check Clock"
        Me.btnMode.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnMode.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnMode.UseVisualStyleBackColor = True
        '
        'btnWake
        '
        Me.btnWake.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnWake.Image = CType(resources.GetObject("btnWake.Image"), System.Drawing.Image)
        Me.btnWake.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnWake.Location = New System.Drawing.Point(43, 127)
        Me.btnWake.Name = "btnWake"
        Me.btnWake.Size = New System.Drawing.Size(111, 75)
        Me.btnWake.TabIndex = 73
        Me.btnWake.Text = "Prompt"
        Me.btnWake.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnWake.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnWake.UseVisualStyleBackColor = True
        '
        'lblBattery
        '
        Me.lblBattery.AutoSize = True
        Me.lblBattery.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBattery.Location = New System.Drawing.Point(22, 95)
        Me.lblBattery.Name = "lblBattery"
        Me.lblBattery.Size = New System.Drawing.Size(76, 18)
        Me.lblBattery.TabIndex = 71
        Me.lblBattery.Text = "Battery (V):"
        '
        'lblmV
        '
        Me.lblmV.AutoSize = True
        Me.lblmV.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblmV.Location = New System.Drawing.Point(94, 95)
        Me.lblmV.Name = "lblmV"
        Me.lblmV.Size = New System.Drawing.Size(29, 18)
        Me.lblmV.TabIndex = 72
        Me.lblmV.Text = "000"
        '
        'lblmode
        '
        Me.lblmode.AutoSize = True
        Me.lblmode.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblmode.Location = New System.Drawing.Point(22, 77)
        Me.lblmode.Name = "lblmode"
        Me.lblmode.Size = New System.Drawing.Size(75, 18)
        Me.lblmode.TabIndex = 70
        Me.lblmode.Text = "Data Mode:"
        '
        'lblTperiod
        '
        Me.lblTperiod.AutoSize = True
        Me.lblTperiod.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTperiod.Location = New System.Drawing.Point(21, 59)
        Me.lblTperiod.Name = "lblTperiod"
        Me.lblTperiod.Size = New System.Drawing.Size(82, 18)
        Me.lblTperiod.TabIndex = 69
        Me.lblTperiod.Text = "Time Period:"
        '
        'lblnumreadings
        '
        Me.lblnumreadings.AutoSize = True
        Me.lblnumreadings.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblnumreadings.Location = New System.Drawing.Point(21, 41)
        Me.lblnumreadings.Name = "lblnumreadings"
        Me.lblnumreadings.Size = New System.Drawing.Size(130, 18)
        Me.lblnumreadings.TabIndex = 68
        Me.lblnumreadings.Text = "Number of Readings:"
        '
        'lblID
        '
        Me.lblID.AutoSize = True
        Me.lblID.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblID.Location = New System.Drawing.Point(21, 23)
        Me.lblID.Name = "lblID"
        Me.lblID.Size = New System.Drawing.Size(90, 18)
        Me.lblID.TabIndex = 67
        Me.lblID.Text = "d-LOGGER ID:"
        '
        'btnBattery
        '
        Me.btnBattery.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBattery.Image = CType(resources.GetObject("btnBattery.Image"), System.Drawing.Image)
        Me.btnBattery.Location = New System.Drawing.Point(43, 370)
        Me.btnBattery.Name = "btnBattery"
        Me.btnBattery.Size = New System.Drawing.Size(111, 75)
        Me.btnBattery.TabIndex = 66
        Me.btnBattery.Text = "Check Battery"
        Me.btnBattery.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnBattery.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnBattery.UseVisualStyleBackColor = True
        '
        'btnSendC
        '
        Me.btnSendC.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSendC.Image = CType(resources.GetObject("btnSendC.Image"), System.Drawing.Image)
        Me.btnSendC.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnSendC.Location = New System.Drawing.Point(186, 127)
        Me.btnSendC.Name = "btnSendC"
        Me.btnSendC.Size = New System.Drawing.Size(113, 75)
        Me.btnSendC.TabIndex = 65
        Me.btnSendC.Text = "Connect"
        Me.btnSendC.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnSendC.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnSendC.UseVisualStyleBackColor = True
        '
        'btnSync
        '
        Me.btnSync.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSync.Image = CType(resources.GetObject("btnSync.Image"), System.Drawing.Image)
        Me.btnSync.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnSync.Location = New System.Drawing.Point(186, 370)
        Me.btnSync.Name = "btnSync"
        Me.btnSync.Size = New System.Drawing.Size(113, 75)
        Me.btnSync.TabIndex = 64
        Me.btnSync.Text = "Sync Date/Time"
        Me.btnSync.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnSync.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnSync.UseVisualStyleBackColor = True
        '
        'btnInterval
        '
        Me.btnInterval.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnInterval.Image = CType(resources.GetObject("btnInterval.Image"), System.Drawing.Image)
        Me.btnInterval.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnInterval.Location = New System.Drawing.Point(43, 289)
        Me.btnInterval.Name = "btnInterval"
        Me.btnInterval.Size = New System.Drawing.Size(111, 75)
        Me.btnInterval.TabIndex = 63
        Me.btnInterval.Text = "Set Interval"
        Me.btnInterval.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnInterval.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnInterval.UseVisualStyleBackColor = True
        '
        'btnErase
        '
        Me.btnErase.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnErase.Image = CType(resources.GetObject("btnErase.Image"), System.Drawing.Image)
        Me.btnErase.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnErase.Location = New System.Drawing.Point(186, 208)
        Me.btnErase.Name = "btnErase"
        Me.btnErase.Size = New System.Drawing.Size(113, 75)
        Me.btnErase.TabIndex = 62
        Me.btnErase.Text = "Erase Data"
        Me.btnErase.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnErase.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnErase.UseVisualStyleBackColor = True
        '
        'btnExtract
        '
        Me.btnExtract.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExtract.Image = CType(resources.GetObject("btnExtract.Image"), System.Drawing.Image)
        Me.btnExtract.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnExtract.Location = New System.Drawing.Point(43, 208)
        Me.btnExtract.Name = "btnExtract"
        Me.btnExtract.Size = New System.Drawing.Size(111, 75)
        Me.btnExtract.TabIndex = 61
        Me.btnExtract.Text = "Extract Data"
        Me.btnExtract.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnExtract.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnExtract.UseVisualStyleBackColor = True
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.chkSavelog)
        Me.TabPage1.Controls.Add(Me.txtIncoming)
        Me.TabPage1.Controls.Add(Me.GroupBox1)
        Me.TabPage1.Controls.Add(Me.btnAddNew)
        Me.TabPage1.Controls.Add(Me.chkUpload)
        Me.TabPage1.Controls.Add(Me.btnEdit)
        Me.TabPage1.Controls.Add(Me.btnPrev)
        Me.TabPage1.Controls.Add(Me.BtnNext)
        Me.TabPage1.ImageIndex = 17
        Me.TabPage1.Location = New System.Drawing.Point(4, 34)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(993, 584)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Gateway"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'chkSavelog
        '
        Me.chkSavelog.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkSavelog.Font = New System.Drawing.Font("Trebuchet MS", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSavelog.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.chkSavelog.Location = New System.Drawing.Point(883, 559)
        Me.chkSavelog.Name = "chkSavelog"
        Me.chkSavelog.Size = New System.Drawing.Size(107, 22)
        Me.chkSavelog.TabIndex = 103
        Me.chkSavelog.Text = "Save Messages"
        Me.chkSavelog.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkSavelog.UseVisualStyleBackColor = True
        Me.chkSavelog.Visible = False
        '
        'txtIncoming
        '
        Me.txtIncoming.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtIncoming.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIncoming.Location = New System.Drawing.Point(367, 15)
        Me.txtIncoming.Multiline = True
        Me.txtIncoming.Name = "txtIncoming"
        Me.txtIncoming.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtIncoming.Size = New System.Drawing.Size(617, 540)
        Me.txtIncoming.TabIndex = 66
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.Button1)
        Me.GroupBox1.Controls.Add(Me.cboCOMs)
        Me.GroupBox1.Controls.Add(Me.btnRefresh)
        Me.GroupBox1.Controls.Add(Me.lblselcom)
        Me.GroupBox1.Controls.Add(Me.btnDisconnect)
        Me.GroupBox1.Controls.Add(Me.lblgateway)
        Me.GroupBox1.Controls.Add(Me.txtPortNo)
        Me.GroupBox1.Controls.Add(Me.txtgport)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.txtIP)
        Me.GroupBox1.Controls.Add(Me.lbldLOGIP)
        Me.GroupBox1.Controls.Add(Me.lblPortNo)
        Me.GroupBox1.Controls.Add(Me.btnConnect)
        Me.GroupBox1.Controls.Add(Me.txtdLOGIP)
        Me.GroupBox1.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(352, 552)
        Me.GroupBox1.TabIndex = 57
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Connection:"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(261, 110)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 66
        Me.Button1.Text = "Button1"
        Me.Button1.UseVisualStyleBackColor = True
        Me.Button1.Visible = False
        '
        'cboCOMs
        '
        Me.cboCOMs.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboCOMs.FormattingEnabled = True
        Me.cboCOMs.Location = New System.Drawing.Point(131, 50)
        Me.cboCOMs.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cboCOMs.Name = "cboCOMs"
        Me.cboCOMs.Size = New System.Drawing.Size(73, 26)
        Me.cboCOMs.TabIndex = 63
        Me.cboCOMs.Visible = False
        '
        'btnRefresh
        '
        Me.btnRefresh.Image = CType(resources.GetObject("btnRefresh.Image"), System.Drawing.Image)
        Me.btnRefresh.Location = New System.Drawing.Point(213, 48)
        Me.btnRefresh.Name = "btnRefresh"
        Me.btnRefresh.Size = New System.Drawing.Size(30, 26)
        Me.btnRefresh.TabIndex = 65
        Me.btnRefresh.UseVisualStyleBackColor = True
        Me.btnRefresh.Visible = False
        '
        'lblselcom
        '
        Me.lblselcom.AutoSize = True
        Me.lblselcom.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblselcom.Location = New System.Drawing.Point(11, 52)
        Me.lblselcom.Name = "lblselcom"
        Me.lblselcom.Size = New System.Drawing.Size(116, 18)
        Me.lblselcom.TabIndex = 64
        Me.lblselcom.Text = "Select Serial COM:"
        Me.lblselcom.Visible = False
        '
        'btnDisconnect
        '
        Me.btnDisconnect.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDisconnect.Location = New System.Drawing.Point(195, 154)
        Me.btnDisconnect.Name = "btnDisconnect"
        Me.btnDisconnect.Size = New System.Drawing.Size(85, 49)
        Me.btnDisconnect.TabIndex = 62
        Me.btnDisconnect.Text = "Disconnect"
        Me.btnDisconnect.UseVisualStyleBackColor = True
        '
        'lblgateway
        '
        Me.lblgateway.AutoSize = True
        Me.lblgateway.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblgateway.Location = New System.Drawing.Point(12, 110)
        Me.lblgateway.Name = "lblgateway"
        Me.lblgateway.Size = New System.Drawing.Size(112, 18)
        Me.lblgateway.TabIndex = 61
        Me.lblgateway.Text = "Gateway Monitor:"
        '
        'txtPortNo
        '
        Me.txtPortNo.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPortNo.Location = New System.Drawing.Point(133, 79)
        Me.txtPortNo.Name = "txtPortNo"
        Me.txtPortNo.Size = New System.Drawing.Size(108, 23)
        Me.txtPortNo.TabIndex = 60
        Me.txtPortNo.Text = "10001"
        '
        'txtgport
        '
        Me.txtgport.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtgport.Location = New System.Drawing.Point(133, 107)
        Me.txtgport.Name = "txtgport"
        Me.txtgport.Size = New System.Drawing.Size(108, 23)
        Me.txtgport.TabIndex = 59
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(157, 28)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(58, 18)
        Me.Label3.TabIndex = 55
        Me.Label3.Text = "Local IP:"
        Me.Label3.Visible = False
        '
        'txtIP
        '
        Me.txtIP.BackColor = System.Drawing.SystemColors.Control
        Me.txtIP.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIP.Location = New System.Drawing.Point(233, 23)
        Me.txtIP.Name = "txtIP"
        Me.txtIP.Size = New System.Drawing.Size(90, 23)
        Me.txtIP.TabIndex = 56
        Me.txtIP.TabStop = False
        Me.txtIP.Visible = False
        '
        'lbldLOGIP
        '
        Me.lbldLOGIP.AutoSize = True
        Me.lbldLOGIP.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbldLOGIP.Location = New System.Drawing.Point(12, 51)
        Me.lbldLOGIP.Name = "lbldLOGIP"
        Me.lbldLOGIP.Size = New System.Drawing.Size(102, 18)
        Me.lbldLOGIP.TabIndex = 54
        Me.lbldLOGIP.Text = "Enter Device IP:"
        '
        'lblPortNo
        '
        Me.lblPortNo.AutoSize = True
        Me.lblPortNo.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPortNo.Location = New System.Drawing.Point(13, 79)
        Me.lblPortNo.Name = "lblPortNo"
        Me.lblPortNo.Size = New System.Drawing.Size(63, 18)
        Me.lblPortNo.TabIndex = 53
        Me.lblPortNo.Text = "TCP Port:"
        '
        'btnConnect
        '
        Me.btnConnect.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnConnect.Location = New System.Drawing.Point(62, 154)
        Me.btnConnect.Name = "btnConnect"
        Me.btnConnect.Size = New System.Drawing.Size(85, 49)
        Me.btnConnect.TabIndex = 52
        Me.btnConnect.Text = "Connect"
        Me.btnConnect.UseVisualStyleBackColor = True
        '
        'txtdLOGIP
        '
        Me.txtdLOGIP.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtdLOGIP.Location = New System.Drawing.Point(133, 48)
        Me.txtdLOGIP.Name = "txtdLOGIP"
        Me.txtdLOGIP.Size = New System.Drawing.Size(110, 23)
        Me.txtdLOGIP.TabIndex = 50
        Me.txtdLOGIP.Text = "192.168.1.110"
        '
        'btnAddNew
        '
        Me.btnAddNew.Location = New System.Drawing.Point(243, 550)
        Me.btnAddNew.Name = "btnAddNew"
        Me.btnAddNew.Size = New System.Drawing.Size(46, 31)
        Me.btnAddNew.TabIndex = 63
        Me.btnAddNew.Text = "+"
        Me.btnAddNew.UseVisualStyleBackColor = True
        Me.btnAddNew.Visible = False
        '
        'chkUpload
        '
        Me.chkUpload.AutoSize = True
        Me.chkUpload.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkUpload.Location = New System.Drawing.Point(729, 15)
        Me.chkUpload.Name = "chkUpload"
        Me.chkUpload.Size = New System.Drawing.Size(149, 22)
        Me.chkUpload.TabIndex = 37
        Me.chkUpload.Text = "Upload Data to Cloud"
        Me.chkUpload.UseVisualStyleBackColor = True
        Me.chkUpload.Visible = False
        '
        'btnEdit
        '
        Me.btnEdit.Font = New System.Drawing.Font("Trebuchet MS", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEdit.Location = New System.Drawing.Point(309, 165)
        Me.btnEdit.Name = "btnEdit"
        Me.btnEdit.Size = New System.Drawing.Size(46, 31)
        Me.btnEdit.TabIndex = 62
        Me.btnEdit.Text = "edit"
        Me.btnEdit.UseVisualStyleBackColor = True
        Me.btnEdit.Visible = False
        '
        'btnPrev
        '
        Me.btnPrev.Location = New System.Drawing.Point(32, 550)
        Me.btnPrev.Name = "btnPrev"
        Me.btnPrev.Size = New System.Drawing.Size(46, 31)
        Me.btnPrev.TabIndex = 61
        Me.btnPrev.Text = "<"
        Me.btnPrev.UseVisualStyleBackColor = True
        Me.btnPrev.Visible = False
        '
        'BtnNext
        '
        Me.BtnNext.Location = New System.Drawing.Point(84, 550)
        Me.BtnNext.Name = "BtnNext"
        Me.BtnNext.Size = New System.Drawing.Size(46, 31)
        Me.BtnNext.TabIndex = 60
        Me.BtnNext.Text = ">"
        Me.BtnNext.UseVisualStyleBackColor = True
        Me.BtnNext.Visible = False
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Appearance = System.Windows.Forms.TabAppearance.Buttons
        Me.TabControl1.Size = New System.Drawing.Size(1001, 622)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Font = New System.Drawing.Font("Trebuchet MS", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabControl1.ImageList = Me.ImageList1
        Me.TabControl1.ItemSize = New System.Drawing.Size(160, 30)
        Me.TabControl1.Location = New System.Drawing.Point(8, 41)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.SizeMode = System.Windows.Forms.TabSizeMode.Fixed
        Me.TabControl1.TabIndex = 55
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OpenSensorFileToolStripMenuItem, Me.DeleteSensorFileToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(167, 48)
        '
        'OpenSensorFileToolStripMenuItem
        '
        Me.OpenSensorFileToolStripMenuItem.Name = "OpenSensorFileToolStripMenuItem"
        Me.OpenSensorFileToolStripMenuItem.Size = New System.Drawing.Size(166, 22)
        Me.OpenSensorFileToolStripMenuItem.Text = "Open Sensor File"
        '
        'DeleteSensorFileToolStripMenuItem
        '
        Me.DeleteSensorFileToolStripMenuItem.Name = "DeleteSensorFileToolStripMenuItem"
        Me.DeleteSensorFileToolStripMenuItem.Size = New System.Drawing.Size(166, 22)
        Me.DeleteSensorFileToolStripMenuItem.Text = "Delete Sensor File"
        '
        'lblmycycle
        '
        Me.lblmycycle.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblmycycle.Font = New System.Drawing.Font("Trebuchet MS", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblmycycle.ForeColor = System.Drawing.Color.Black
        Me.lblmycycle.Location = New System.Drawing.Point(782, 0)
        Me.lblmycycle.Name = "lblmycycle"
        Me.lblmycycle.Size = New System.Drawing.Size(193, 38)
        Me.lblmycycle.TabIndex = 83
        Me.lblmycycle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'OpenFileDialog3
        '
        Me.OpenFileDialog3.Title = "Browse to location of Device Explorer software:"
        '
        'dMESH
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1008, 662)
        Me.Controls.Add(Me.lblmycycle)
        Me.Controls.Add(Me.lblMessage)
        Me.Controls.Add(Me.lblmesh)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.imgMstatus)
        Me.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "dMESH"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "d-MESH version 4.1.6"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.imgMstatus, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MyContextMenu.ResumeLayout(False)
        Me.TabPage4.ResumeLayout(False)
        Me.GroupBoxAdvanced.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.Window_Panel.ResumeLayout(False)
        Me.Window_Panel.PerformLayout()
        Me.GroupBox_radio.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.selRadioPanel.ResumeLayout(False)
        Me.selRadioPanel.PerformLayout()
        Me.dLOGPanel.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
