Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Dim ChartArea2 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend2 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series2 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Me.cmdClear = New System.Windows.Forms.Button()
        Me.cmdSend = New System.Windows.Forms.Button()
        Me.cmdDone = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.tmrSerialMonitor = New System.Windows.Forms.Timer(Me.components)
        Me.comPort = New System.IO.Ports.SerialPort(Me.components)
        Me.txtSend = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.cmdAPITime = New System.Windows.Forms.Button()
        Me.lblElapsed = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.cmdTTLCalibrationOn = New System.Windows.Forms.Button()
        Me.cmdTTLCalibrationStop = New System.Windows.Forms.Button()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.cmdPICLatencyTest = New System.Windows.Forms.Button()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtPICFactor = New System.Windows.Forms.TextBox()
        Me.grpDebugging = New System.Windows.Forms.GroupBox()
        Me.cmdNumTest = New System.Windows.Forms.Button()
        Me.chtTimingTestData = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.rtbReceived = New System.Windows.Forms.TextBox()
        Me.cmdAutoCalibrationTest = New System.Windows.Forms.Button()
        Me.numTTCycles = New System.Windows.Forms.NumericUpDown()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.numCycleMS = New System.Windows.Forms.NumericUpDown()
        Me.cmdAutoRoundTripTest = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.sprTimingData = New System.Windows.Forms.DataGridView()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ResetCOMPortToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ResetModuleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HowDoIUseTheBBTKUSBTTLModuleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.AboutHardwareToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tmrReset = New System.Windows.Forms.Timer(Me.components)
        Me.cmdAutoDoubleTapTest = New System.Windows.Forms.Button()
        Me.tmrAutoDoubleTapTest = New System.Windows.Forms.Timer(Me.components)
        Me.tmrAutoRoundTripTest = New System.Windows.Forms.Timer(Me.components)
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.ledIn1 = New NationalInstruments.UI.WindowsForms.Led()
        Me.ledIn2 = New NationalInstruments.UI.WindowsForms.Led()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.ledIn3 = New NationalInstruments.UI.WindowsForms.Led()
        Me.ledIn4 = New NationalInstruments.UI.WindowsForms.Led()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.ledIn5 = New NationalInstruments.UI.WindowsForms.Led()
        Me.ledIn6 = New NationalInstruments.UI.WindowsForms.Led()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.ledIn7 = New NationalInstruments.UI.WindowsForms.Led()
        Me.txtPortInValue = New System.Windows.Forms.TextBox()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.ledIn8 = New NationalInstruments.UI.WindowsForms.Led()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.ledOut1 = New NationalInstruments.UI.WindowsForms.Led()
        Me.ledOut2 = New NationalInstruments.UI.WindowsForms.Led()
        Me.ledOut3 = New NationalInstruments.UI.WindowsForms.Led()
        Me.ledOut4 = New NationalInstruments.UI.WindowsForms.Led()
        Me.ledOut5 = New NationalInstruments.UI.WindowsForms.Led()
        Me.ledOut6 = New NationalInstruments.UI.WindowsForms.Led()
        Me.ledOut7 = New NationalInstruments.UI.WindowsForms.Led()
        Me.ledOut8 = New NationalInstruments.UI.WindowsForms.Led()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtPortOutValue = New System.Windows.Forms.TextBox()
        Me.ToolStrip = New System.Windows.Forms.ToolStrip()
        Me.NewToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ResetCOMPortToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.lblSD = New System.Windows.Forms.Label()
        Me.lblMean = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.lblSpeed = New System.Windows.Forms.Label()
        Me.lblCOMPort = New System.Windows.Forms.Label()
        Me.ledNotConnected = New NationalInstruments.UI.WindowsForms.Led()
        Me.ledConnected = New NationalInstruments.UI.WindowsForms.Led()
        Me.RichTextBox1 = New System.Windows.Forms.RichTextBox()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.cmdCheckRegistry = New System.Windows.Forms.Button()
        Me.lblLatencyTimer = New System.Windows.Forms.Label()
        Me.lblSerialSpeed = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cboPollingRate = New System.Windows.Forms.ComboBox()
        Me.cboCOMPort = New System.Windows.Forms.ComboBox()
        Me.cboCOMSpeed = New System.Windows.Forms.ComboBox()
        Me.cmdCheckSettings = New System.Windows.Forms.Button()
        Me.tmrOpenCOMPort = New System.Windows.Forms.Timer(Me.components)
        Me.txtDebug = New System.Windows.Forms.TextBox()
        Me.cmdDebugClear = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.chkDebug = New System.Windows.Forms.CheckBox()
        Me.cmdTest = New System.Windows.Forms.Button()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpDebugging.SuspendLayout()
        CType(Me.chtTimingTestData, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numTTCycles, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numCycleMS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprTimingData, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MenuStrip1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.ledIn1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ledIn2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ledIn3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ledIn4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ledIn5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ledIn6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ledIn7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ledIn8, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        CType(Me.ledOut1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ledOut2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ledOut3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ledOut4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ledOut5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ledOut6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ledOut7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ledOut8, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.ledNotConnected, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ledConnected, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox5.SuspendLayout()
        Me.SuspendLayout()
        'cmdClear
        Me.cmdClear.Location = New System.Drawing.Point(645, 766)
        Me.cmdClear.Name = "cmdClear"
        Me.cmdClear.Size = New System.Drawing.Size(74, 23)
        Me.cmdClear.TabIndex = 37
        Me.cmdClear.Text = "&Clear"
        Me.cmdClear.UseVisualStyleBackColor = True
        'cmdSend
        Me.cmdSend.Location = New System.Drawing.Point(388, 765)
        Me.cmdSend.Name = "cmdSend"
        Me.cmdSend.Size = New System.Drawing.Size(75, 23)
        Me.cmdSend.TabIndex = 41
        Me.cmdSend.Text = "Send"
        Me.cmdSend.UseVisualStyleBackColor = True
        'cmdDone
        Me.cmdDone.Location = New System.Drawing.Point(594, 422)
        Me.cmdDone.Name = "cmdDone"
        Me.cmdDone.Size = New System.Drawing.Size(75, 23)
        Me.cmdDone.TabIndex = 40
        Me.cmdDone.Text = "&Quit"
        Me.cmdDone.UseVisualStyleBackColor = True
        'Label2
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(215, 568)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(32, 13)
        Me.Label2.TabIndex = 39
        Me.Label2.Text = "Send"
        'comPort
        Me.comPort.BaudRate = 19200
        'txtSend
        Me.txtSend.Location = New System.Drawing.Point(218, 584)
        Me.txtSend.Multiline = True
        Me.txtSend.Name = "txtSend"
        Me.txtSend.Size = New System.Drawing.Size(245, 177)
        Me.txtSend.TabIndex = 36
        'Label5
        Me.Label5.Location = New System.Drawing.Point(342, 18)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(308, 36)
        Me.Label5.TabIndex = 72
        Me.Label5.Text = "OUTPUT: Check latency between two test signals sent to the USB TTL module (modules" & _
    " internal hardware clock)."
        'PictureBox1
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(7, 72)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(72, 84)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 73
        Me.PictureBox1.TabStop = False
        'cmdAPITime
        Me.cmdAPITime.Location = New System.Drawing.Point(534, 78)
        Me.cmdAPITime.Name = "cmdAPITime"
        Me.cmdAPITime.Size = New System.Drawing.Size(105, 23)
        Me.cmdAPITime.TabIndex = 74
        Me.cmdAPITime.Text = "&Round Trip Timing"
        Me.cmdAPITime.UseVisualStyleBackColor = True
        'lblElapsed
        Me.lblElapsed.AutoSize = True
        Me.lblElapsed.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblElapsed.Location = New System.Drawing.Point(40, 60)
        Me.lblElapsed.Name = "lblElapsed"
        Me.lblElapsed.Size = New System.Drawing.Size(10, 13)
        Me.lblElapsed.TabIndex = 75
        Me.lblElapsed.Text = "-"
        'Label7
        Me.Label7.Location = New System.Drawing.Point(215, 73)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(313, 41)
        Me.Label7.TabIndex = 77
        Me.Label7.Text = "Sends ## to the USB/TTL module which replies with XX. Roundtrip timing is calcula" & _
    "ted using the PCs onboard clock."
        'cmdTTLCalibrationOn
        Me.cmdTTLCalibrationOn.Enabled = False
        Me.cmdTTLCalibrationOn.Location = New System.Drawing.Point(241, 55)
        Me.cmdTTLCalibrationOn.Name = "cmdTTLCalibrationOn"
        Me.cmdTTLCalibrationOn.Size = New System.Drawing.Size(39, 23)
        Me.cmdTTLCalibrationOn.TabIndex = 78
        Me.cmdTTLCalibrationOn.Text = "Start"
        Me.cmdTTLCalibrationOn.UseVisualStyleBackColor = True
        'cmdTTLCalibrationStop
        Me.cmdTTLCalibrationStop.Enabled = False
        Me.cmdTTLCalibrationStop.Location = New System.Drawing.Point(283, 55)
        Me.cmdTTLCalibrationStop.Name = "cmdTTLCalibrationStop"
        Me.cmdTTLCalibrationStop.Size = New System.Drawing.Size(39, 23)
        Me.cmdTTLCalibrationStop.TabIndex = 79
        Me.cmdTTLCalibrationStop.Text = "Stop"
        Me.cmdTTLCalibrationStop.UseVisualStyleBackColor = True
        'Label8
        Me.Label8.Location = New System.Drawing.Point(6, 18)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(274, 28)
        Me.Label8.TabIndex = 80
        Me.Label8.Text = "INPUT: Measure duration of TTL Input Line No 1 going high to low (PCs internal clo" & _
    "ck)."
        'cmdPICLatencyTest
        Me.cmdPICLatencyTest.Location = New System.Drawing.Point(534, 45)
        Me.cmdPICLatencyTest.Name = "cmdPICLatencyTest"
        Me.cmdPICLatencyTest.Size = New System.Drawing.Size(180, 23)
        Me.cmdPICLatencyTest.TabIndex = 81
        Me.cmdPICLatencyTest.Text = "Dou&ble Tap Latency"
        Me.cmdPICLatencyTest.UseVisualStyleBackColor = True
        'Label10
        Me.Label10.Location = New System.Drawing.Point(6, 18)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(146, 17)
        Me.Label10.TabIndex = 85
        Me.Label10.Text = "PIC scaling factor for timings"
        'txtPICFactor
        Me.txtPICFactor.Location = New System.Drawing.Point(146, 14)
        Me.txtPICFactor.Name = "txtPICFactor"
        Me.txtPICFactor.Size = New System.Drawing.Size(43, 20)
        Me.txtPICFactor.TabIndex = 86
        Me.txtPICFactor.Text = "13.832"
        Me.txtPICFactor.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'grpDebugging
        Me.grpDebugging.Controls.Add(Me.cmdNumTest)
        Me.grpDebugging.Controls.Add(Me.chtTimingTestData)
        Me.grpDebugging.Controls.Add(Me.txtPICFactor)
        Me.grpDebugging.Controls.Add(Me.Label10)
        Me.grpDebugging.Controls.Add(Me.Label54)
        Me.grpDebugging.Controls.Add(Me.Label13)
        Me.grpDebugging.Controls.Add(Me.Label53)
        Me.grpDebugging.Controls.Add(Me.rtbReceived)
        Me.grpDebugging.Controls.Add(Me.cmdAutoCalibrationTest)
        Me.grpDebugging.Controls.Add(Me.cmdClear)
        Me.grpDebugging.Controls.Add(Me.numTTCycles)
        Me.grpDebugging.Controls.Add(Me.cmdSend)
        Me.grpDebugging.Controls.Add(Me.Label14)
        Me.grpDebugging.Controls.Add(Me.numCycleMS)
        Me.grpDebugging.Controls.Add(Me.cmdAutoRoundTripTest)
        Me.grpDebugging.Controls.Add(Me.txtSend)
        Me.grpDebugging.Controls.Add(Me.Label1)
        Me.grpDebugging.Controls.Add(Me.sprTimingData)
        Me.grpDebugging.Controls.Add(Me.Label2)
        Me.grpDebugging.Controls.Add(Me.cmdPICLatencyTest)
        Me.grpDebugging.Controls.Add(Me.Label7)
        Me.grpDebugging.Controls.Add(Me.cmdAPITime)
        Me.grpDebugging.Location = New System.Drawing.Point(679, 61)
        Me.grpDebugging.Name = "grpDebugging"
        Me.grpDebugging.Size = New System.Drawing.Size(723, 799)
        Me.grpDebugging.TabIndex = 88
        Me.grpDebugging.TabStop = False
        Me.grpDebugging.Text = "Debugging Info"
        'cmdNumTest
        Me.cmdNumTest.Location = New System.Drawing.Point(473, 766)
        Me.cmdNumTest.Name = "cmdNumTest"
        Me.cmdNumTest.Size = New System.Drawing.Size(75, 22)
        Me.cmdNumTest.TabIndex = 115
        Me.cmdNumTest.Text = "Num Test"
        Me.cmdNumTest.UseVisualStyleBackColor = True
        Me.cmdNumTest.Visible = False
        'chtTimingTestData
        ChartArea2.Name = "ChartArea1"
        Me.chtTimingTestData.ChartAreas.Add(ChartArea2)
        Legend2.Name = "Legend1"
        Me.chtTimingTestData.Legends.Add(Legend2)
        Me.chtTimingTestData.Location = New System.Drawing.Point(218, 145)
        Me.chtTimingTestData.Name = "chtTimingTestData"
        Series2.ChartArea = "ChartArea1"
        Series2.IsVisibleInLegend = False
        Series2.Legend = "Legend1"
        Series2.Name = "Series1"
        Me.chtTimingTestData.Series.Add(Series2)
        Me.chtTimingTestData.Size = New System.Drawing.Size(496, 414)
        Me.chtTimingTestData.TabIndex = 114
        Me.chtTimingTestData.Text = "Chart1"
        'Label54
        Me.Label54.Location = New System.Drawing.Point(215, 114)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(313, 28)
        Me.Label54.TabIndex = 112
        Me.Label54.Text = "Uses the PCs onboard clock to time the duration of TTL Input 1 going high to low," & _
    " i.e. 01 to 00."
        'Label13
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(215, 19)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(66, 13)
        Me.Label13.TabIndex = 92
        Me.Label13.Text = "Timing Trials"
        'Label53
        Me.Label53.Location = New System.Drawing.Point(215, 41)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(313, 32)
        Me.Label53.TabIndex = 111
        Me.Label53.Text = "Sends >> to start the USB/TTL modules internal timer followed by << to stop it an" & _
    "d return the elapsed time."
        'rtbReceived
        Me.rtbReceived.Location = New System.Drawing.Point(473, 584)
        Me.rtbReceived.Multiline = True
        Me.rtbReceived.Name = "rtbReceived"
        Me.rtbReceived.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.rtbReceived.Size = New System.Drawing.Size(245, 177)
        Me.rtbReceived.TabIndex = 90
        'cmdAutoCalibrationTest
        Me.cmdAutoCalibrationTest.Location = New System.Drawing.Point(534, 115)
        Me.cmdAutoCalibrationTest.Name = "cmdAutoCalibrationTest"
        Me.cmdAutoCalibrationTest.Size = New System.Drawing.Size(180, 23)
        Me.cmdAutoCalibrationTest.TabIndex = 100
        Me.cmdAutoCalibrationTest.Text = "TTL Duration Auto Test (trial limit)"
        Me.cmdAutoCalibrationTest.UseVisualStyleBackColor = True
        'numTTCycles
        Me.numTTCycles.Location = New System.Drawing.Point(287, 15)
        Me.numTTCycles.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.numTTCycles.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numTTCycles.Name = "numTTCycles"
        Me.numTTCycles.Size = New System.Drawing.Size(75, 20)
        Me.numTTCycles.TabIndex = 96
        Me.numTTCycles.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.numTTCycles.Value = New Decimal(New Integer() {25, 0, 0, 0})
        'Label14
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(382, 19)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(104, 13)
        Me.Label14.TabIndex = 93
        Me.Label14.Text = "Trial Frequency (mS)"
        'numCycleMS
        Me.numCycleMS.Location = New System.Drawing.Point(492, 16)
        Me.numCycleMS.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.numCycleMS.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numCycleMS.Name = "numCycleMS"
        Me.numCycleMS.Size = New System.Drawing.Size(75, 20)
        Me.numCycleMS.TabIndex = 97
        Me.numCycleMS.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.numCycleMS.Value = New Decimal(New Integer() {25, 0, 0, 0})
        'cmdAutoRoundTripTest
        Me.cmdAutoRoundTripTest.Location = New System.Drawing.Point(645, 78)
        Me.cmdAutoRoundTripTest.Name = "cmdAutoRoundTripTest"
        Me.cmdAutoRoundTripTest.Size = New System.Drawing.Size(69, 23)
        Me.cmdAutoRoundTripTest.TabIndex = 99
        Me.cmdAutoRoundTripTest.Text = "Auto Test"
        Me.cmdAutoRoundTripTest.UseVisualStyleBackColor = True
        'Label1
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(470, 568)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(47, 13)
        Me.Label1.TabIndex = 38
        Me.Label1.Text = "Receive"
        'sprTimingData
        Me.sprTimingData.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.sprTimingData.Location = New System.Drawing.Point(9, 41)
        Me.sprTimingData.Name = "sprTimingData"
        Me.sprTimingData.Size = New System.Drawing.Size(195, 749)
        Me.sprTimingData.TabIndex = 98
        'MenuStrip1
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.ToolsToolStripMenuItem, Me.HelpToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(676, 24)
        Me.MenuStrip1.TabIndex = 89
        Me.MenuStrip1.Text = "MenuStrip1"
        'FileToolStripMenuItem
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewToolStripMenuItem, Me.ToolStripSeparator4, Me.ExitToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(37, 20)
        Me.FileToolStripMenuItem.Text = "&File"
        'NewToolStripMenuItem
        Me.NewToolStripMenuItem.Enabled = False
        Me.NewToolStripMenuItem.Name = "NewToolStripMenuItem"
        Me.NewToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys)
        Me.NewToolStripMenuItem.Size = New System.Drawing.Size(141, 22)
        Me.NewToolStripMenuItem.Text = "&New"
        'ToolStripSeparator4
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(138, 6)
        'ExitToolStripMenuItem
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.F4), System.Windows.Forms.Keys)
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(141, 22)
        Me.ExitToolStripMenuItem.Text = "Exit"
        'ToolsToolStripMenuItem
        Me.ToolsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ResetCOMPortToolStripMenuItem, Me.ResetModuleToolStripMenuItem})
        Me.ToolsToolStripMenuItem.Name = "ToolsToolStripMenuItem"
        Me.ToolsToolStripMenuItem.Size = New System.Drawing.Size(46, 20)
        Me.ToolsToolStripMenuItem.Text = "&Tools"
        'ResetCOMPortToolStripMenuItem
        Me.ResetCOMPortToolStripMenuItem.Name = "ResetCOMPortToolStripMenuItem"
        Me.ResetCOMPortToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.R), System.Windows.Forms.Keys)
        Me.ResetCOMPortToolStripMenuItem.Size = New System.Drawing.Size(236, 22)
        Me.ResetCOMPortToolStripMenuItem.Text = "Re&set COM Port"
        'ResetModuleToolStripMenuItem
        Me.ResetModuleToolStripMenuItem.Enabled = False
        Me.ResetModuleToolStripMenuItem.Name = "ResetModuleToolStripMenuItem"
        Me.ResetModuleToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.M), System.Windows.Forms.Keys)
        Me.ResetModuleToolStripMenuItem.Size = New System.Drawing.Size(236, 22)
        Me.ResetModuleToolStripMenuItem.Text = "Reset USB TTL &Module"
        'HelpToolStripMenuItem
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HowDoIUseTheBBTKUSBTTLModuleToolStripMenuItem, Me.ToolStripSeparator3, Me.AboutHardwareToolStripMenuItem, Me.AboutToolStripMenuItem})
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(44, 20)
        Me.HelpToolStripMenuItem.Text = "&Help"
        'HowDoIUseTheBBTKUSBTTLModuleToolStripMenuItem
        Me.HowDoIUseTheBBTKUSBTTLModuleToolStripMenuItem.Name = "HowDoIUseTheBBTKUSBTTLModuleToolStripMenuItem"
        Me.HowDoIUseTheBBTKUSBTTLModuleToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F1
        Me.HowDoIUseTheBBTKUSBTTLModuleToolStripMenuItem.Size = New System.Drawing.Size(309, 22)
        Me.HowDoIUseTheBBTKUSBTTLModuleToolStripMenuItem.Text = "How Do I Use The JALROTEC USB TTL Module?"
        'ToolStripSeparator3
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(306, 6)
        'AboutHardwareToolStripMenuItem
        Me.AboutHardwareToolStripMenuItem.Enabled = False
        Me.AboutHardwareToolStripMenuItem.Name = "AboutHardwareToolStripMenuItem"
        Me.AboutHardwareToolStripMenuItem.Size = New System.Drawing.Size(309, 22)
        Me.AboutHardwareToolStripMenuItem.Text = "About Hardware"
        'AboutToolStripMenuItem
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(309, 22)
        Me.AboutToolStripMenuItem.Text = "About Software"
        'tmrReset
        Me.tmrReset.Interval = 250
        'cmdAutoDoubleTapTest
        Me.cmdAutoDoubleTapTest.Enabled = False
        Me.cmdAutoDoubleTapTest.Location = New System.Drawing.Point(578, 55)
        Me.cmdAutoDoubleTapTest.Name = "cmdAutoDoubleTapTest"
        Me.cmdAutoDoubleTapTest.Size = New System.Drawing.Size(75, 23)
        Me.cmdAutoDoubleTapTest.TabIndex = 91
        Me.cmdAutoDoubleTapTest.Text = "Auto Test"
        Me.cmdAutoDoubleTapTest.UseVisualStyleBackColor = True
        'tmrAutoDoubleTapTest
        Me.tmrAutoDoubleTapTest.Interval = 250
        'tmrAutoRoundTripTest
        Me.tmrAutoRoundTripTest.Interval = 250
        'GroupBox2
        Me.GroupBox2.Controls.Add(Me.Label33)
        Me.GroupBox2.Controls.Add(Me.Label32)
        Me.GroupBox2.Controls.Add(Me.Label31)
        Me.GroupBox2.Controls.Add(Me.Label30)
        Me.GroupBox2.Controls.Add(Me.Label21)
        Me.GroupBox2.Controls.Add(Me.Label22)
        Me.GroupBox2.Controls.Add(Me.Label23)
        Me.GroupBox2.Controls.Add(Me.Label24)
        Me.GroupBox2.Controls.Add(Me.Label45)
        Me.GroupBox2.Controls.Add(Me.Label46)
        Me.GroupBox2.Controls.Add(Me.Label25)
        Me.GroupBox2.Controls.Add(Me.Label26)
        Me.GroupBox2.Controls.Add(Me.Label47)
        Me.GroupBox2.Controls.Add(Me.Label27)
        Me.GroupBox2.Controls.Add(Me.Label28)
        Me.GroupBox2.Controls.Add(Me.Label48)
        Me.GroupBox2.Controls.Add(Me.ledIn1)
        Me.GroupBox2.Controls.Add(Me.ledIn2)
        Me.GroupBox2.Controls.Add(Me.Label49)
        Me.GroupBox2.Controls.Add(Me.ledIn3)
        Me.GroupBox2.Controls.Add(Me.ledIn4)
        Me.GroupBox2.Controls.Add(Me.Label50)
        Me.GroupBox2.Controls.Add(Me.ledIn5)
        Me.GroupBox2.Controls.Add(Me.ledIn6)
        Me.GroupBox2.Controls.Add(Me.Label51)
        Me.GroupBox2.Controls.Add(Me.ledIn7)
        Me.GroupBox2.Controls.Add(Me.txtPortInValue)
        Me.GroupBox2.Controls.Add(Me.Label52)
        Me.GroupBox2.Controls.Add(Me.ledIn8)
        Me.GroupBox2.Location = New System.Drawing.Point(7, 164)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(328, 78)
        Me.GroupBox2.TabIndex = 101
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "TTL inputs"
        'Label33
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(8, 18)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(47, 13)
        Me.Label33.TabIndex = 152
        Me.Label33.Text = "Line No:"
        'Label32
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(8, 37)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(44, 13)
        Me.Label32.TabIndex = 151
        Me.Label32.Text = "Activity:"
        'Label31
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(8, 57)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(52, 13)
        Me.Label31.TabIndex = 150
        Me.Label31.Text = "D pin No:"
        'Label30
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(294, 18)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(26, 13)
        Me.Label30.TabIndex = 149
        Me.Label30.Text = "Hex"
        'Label21
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(73, 17)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(13, 13)
        Me.Label21.TabIndex = 148
        Me.Label21.Text = "8"
        'Label22
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(102, 17)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(13, 13)
        Me.Label22.TabIndex = 147
        Me.Label22.Text = "7"
        'Label23
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(129, 17)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(13, 13)
        Me.Label23.TabIndex = 146
        Me.Label23.Text = "6"
        'Label24
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(157, 17)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(13, 13)
        Me.Label24.TabIndex = 145
        Me.Label24.Text = "5"
        'Label45
        Me.Label45.AutoSize = True
        Me.Label45.Location = New System.Drawing.Point(267, 57)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(19, 13)
        Me.Label45.TabIndex = 171
        Me.Label45.Text = "10"
        'Label46
        Me.Label46.AutoSize = True
        Me.Label46.Location = New System.Drawing.Point(70, 57)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(19, 13)
        Me.Label46.TabIndex = 170
        Me.Label46.Text = "17"
        'Label25
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(185, 17)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(13, 13)
        Me.Label25.TabIndex = 144
        Me.Label25.Text = "4"
        'Label26
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(213, 17)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(13, 13)
        Me.Label26.TabIndex = 143
        Me.Label26.Text = "3"
        'Label47
        Me.Label47.AutoSize = True
        Me.Label47.Location = New System.Drawing.Point(97, 57)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(19, 13)
        Me.Label47.TabIndex = 169
        Me.Label47.Text = "16"
        'Label27
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(242, 17)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(13, 13)
        Me.Label27.TabIndex = 142
        Me.Label27.Text = "2"
        'Label28
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(269, 17)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(13, 13)
        Me.Label28.TabIndex = 141
        Me.Label28.Text = "1"
        'Label48
        Me.Label48.AutoSize = True
        Me.Label48.Location = New System.Drawing.Point(126, 57)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(19, 13)
        Me.Label48.TabIndex = 168
        Me.Label48.Text = "15"
        'ledIn1
        Me.ledIn1.LedStyle = NationalInstruments.UI.LedStyle.Round3D
        Me.ledIn1.Location = New System.Drawing.Point(263, 30)
        Me.ledIn1.Name = "ledIn1"
        CType(Me.ledIn1, NationalInstruments.UI.WindowsForms.Boolean).OffColor = System.Drawing.Color.DarkSeaGreen
        Me.ledIn1.Size = New System.Drawing.Size(28, 28)
        Me.ledIn1.TabIndex = 140
        'ledIn2
        Me.ledIn2.LedStyle = NationalInstruments.UI.LedStyle.Round3D
        Me.ledIn2.Location = New System.Drawing.Point(235, 30)
        Me.ledIn2.Name = "ledIn2"
        CType(Me.ledIn2, NationalInstruments.UI.WindowsForms.Boolean).OffColor = System.Drawing.Color.DarkSeaGreen
        Me.ledIn2.Size = New System.Drawing.Size(28, 28)
        Me.ledIn2.TabIndex = 139
        'Label49
        Me.Label49.AutoSize = True
        Me.Label49.Location = New System.Drawing.Point(154, 57)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(19, 13)
        Me.Label49.TabIndex = 167
        Me.Label49.Text = "14"
        'ledIn3
        Me.ledIn3.LedStyle = NationalInstruments.UI.LedStyle.Round3D
        Me.ledIn3.Location = New System.Drawing.Point(207, 30)
        Me.ledIn3.Name = "ledIn3"
        CType(Me.ledIn3, NationalInstruments.UI.WindowsForms.Boolean).OffColor = System.Drawing.Color.DarkSeaGreen
        Me.ledIn3.Size = New System.Drawing.Size(28, 28)
        Me.ledIn3.TabIndex = 138
        'ledIn4
        Me.ledIn4.LedStyle = NationalInstruments.UI.LedStyle.Round3D
        Me.ledIn4.Location = New System.Drawing.Point(179, 30)
        Me.ledIn4.Name = "ledIn4"
        CType(Me.ledIn4, NationalInstruments.UI.WindowsForms.Boolean).OffColor = System.Drawing.Color.DarkSeaGreen
        Me.ledIn4.Size = New System.Drawing.Size(28, 28)
        Me.ledIn4.TabIndex = 137
        'Label50
        Me.Label50.AutoSize = True
        Me.Label50.Location = New System.Drawing.Point(182, 57)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(19, 13)
        Me.Label50.TabIndex = 166
        Me.Label50.Text = "13"
        'ledIn5
        Me.ledIn5.LedStyle = NationalInstruments.UI.LedStyle.Round3D
        Me.ledIn5.Location = New System.Drawing.Point(151, 30)
        Me.ledIn5.Name = "ledIn5"
        CType(Me.ledIn5, NationalInstruments.UI.WindowsForms.Boolean).OffColor = System.Drawing.Color.DarkSeaGreen
        Me.ledIn5.Size = New System.Drawing.Size(28, 28)
        Me.ledIn5.TabIndex = 136
        'ledIn6
        Me.ledIn6.LedStyle = NationalInstruments.UI.LedStyle.Round3D
        Me.ledIn6.Location = New System.Drawing.Point(123, 30)
        Me.ledIn6.Name = "ledIn6"
        CType(Me.ledIn6, NationalInstruments.UI.WindowsForms.Boolean).OffColor = System.Drawing.Color.DarkSeaGreen
        Me.ledIn6.Size = New System.Drawing.Size(28, 28)
        Me.ledIn6.TabIndex = 135
        'Label51
        Me.Label51.AutoSize = True
        Me.Label51.Location = New System.Drawing.Point(210, 57)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(19, 13)
        Me.Label51.TabIndex = 165
        Me.Label51.Text = "12"
        'ledIn7
        Me.ledIn7.LedStyle = NationalInstruments.UI.LedStyle.Round3D
        Me.ledIn7.Location = New System.Drawing.Point(95, 30)
        Me.ledIn7.Name = "ledIn7"
        CType(Me.ledIn7, NationalInstruments.UI.WindowsForms.Boolean).OffColor = System.Drawing.Color.DarkSeaGreen
        Me.ledIn7.Size = New System.Drawing.Size(28, 28)
        Me.ledIn7.TabIndex = 134
        'txtPortInValue
        Me.txtPortInValue.Enabled = False
        Me.txtPortInValue.Location = New System.Drawing.Point(295, 34)
        Me.txtPortInValue.Name = "txtPortInValue"
        Me.txtPortInValue.Size = New System.Drawing.Size(23, 20)
        Me.txtPortInValue.TabIndex = 133
        Me.txtPortInValue.Text = "00"
        Me.txtPortInValue.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'Label52
        Me.Label52.AutoSize = True
        Me.Label52.Location = New System.Drawing.Point(239, 57)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(19, 13)
        Me.Label52.TabIndex = 164
        Me.Label52.Text = "11"
        'ledIn8
        Me.ledIn8.LedStyle = NationalInstruments.UI.LedStyle.Round3D
        Me.ledIn8.Location = New System.Drawing.Point(67, 30)
        Me.ledIn8.Name = "ledIn8"
        CType(Me.ledIn8, NationalInstruments.UI.WindowsForms.Boolean).OffColor = System.Drawing.Color.DarkSeaGreen
        Me.ledIn8.Size = New System.Drawing.Size(28, 28)
        Me.ledIn8.TabIndex = 132
        'Label34
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(102, 58)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(13, 13)
        Me.Label34.TabIndex = 160
        Me.Label34.Text = "8"
        'Label35
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(130, 58)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(13, 13)
        Me.Label35.TabIndex = 159
        Me.Label35.Text = "7"
        'Label36
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(158, 58)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(13, 13)
        Me.Label36.TabIndex = 158
        Me.Label36.Text = "6"
        'Label37
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(186, 58)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(13, 13)
        Me.Label37.TabIndex = 157
        Me.Label37.Text = "5"
        'Label38
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(214, 58)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(13, 13)
        Me.Label38.TabIndex = 156
        Me.Label38.Text = "4"
        'Label39
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(243, 58)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(13, 13)
        Me.Label39.TabIndex = 155
        Me.Label39.Text = "3"
        'Label40
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(271, 58)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(13, 13)
        Me.Label40.TabIndex = 154
        Me.Label40.Text = "2"
        'Label41
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(74, 58)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(13, 13)
        Me.Label41.TabIndex = 153
        Me.Label41.Text = "9"
        'GroupBox3
        Me.GroupBox3.Controls.Add(Me.Label34)
        Me.GroupBox3.Controls.Add(Me.ledOut1)
        Me.GroupBox3.Controls.Add(Me.Label35)
        Me.GroupBox3.Controls.Add(Me.ledOut2)
        Me.GroupBox3.Controls.Add(Me.ledOut3)
        Me.GroupBox3.Controls.Add(Me.Label36)
        Me.GroupBox3.Controls.Add(Me.ledOut4)
        Me.GroupBox3.Controls.Add(Me.ledOut5)
        Me.GroupBox3.Controls.Add(Me.Label37)
        Me.GroupBox3.Controls.Add(Me.ledOut6)
        Me.GroupBox3.Controls.Add(Me.ledOut7)
        Me.GroupBox3.Controls.Add(Me.Label38)
        Me.GroupBox3.Controls.Add(Me.ledOut8)
        Me.GroupBox3.Controls.Add(Me.Label42)
        Me.GroupBox3.Controls.Add(Me.Label39)
        Me.GroupBox3.Controls.Add(Me.Label43)
        Me.GroupBox3.Controls.Add(Me.Label44)
        Me.GroupBox3.Controls.Add(Me.Label40)
        Me.GroupBox3.Controls.Add(Me.Label29)
        Me.GroupBox3.Controls.Add(Me.Label20)
        Me.GroupBox3.Controls.Add(Me.Label41)
        Me.GroupBox3.Controls.Add(Me.Label19)
        Me.GroupBox3.Controls.Add(Me.Label18)
        Me.GroupBox3.Controls.Add(Me.Label17)
        Me.GroupBox3.Controls.Add(Me.Label16)
        Me.GroupBox3.Controls.Add(Me.Label15)
        Me.GroupBox3.Controls.Add(Me.Label9)
        Me.GroupBox3.Controls.Add(Me.Label4)
        Me.GroupBox3.Controls.Add(Me.txtPortOutValue)
        Me.GroupBox3.Location = New System.Drawing.Point(341, 164)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(328, 78)
        Me.GroupBox3.TabIndex = 102
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "TTL outputs (click to latch)"
        'ledOut1
        Me.ledOut1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ledOut1.LedStyle = NationalInstruments.UI.LedStyle.Round3D
        Me.ledOut1.Location = New System.Drawing.Point(263, 31)
        Me.ledOut1.Margin = New System.Windows.Forms.Padding(0)
        Me.ledOut1.Name = "ledOut1"
        CType(Me.ledOut1, NationalInstruments.UI.WindowsForms.Boolean).OffColor = System.Drawing.Color.RosyBrown
        CType(Me.ledOut1, NationalInstruments.UI.WindowsForms.Boolean).OnColor = System.Drawing.Color.Red
        Me.ledOut1.Size = New System.Drawing.Size(28, 28)
        Me.ledOut1.TabIndex = 179
        'ledOut2
        Me.ledOut2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ledOut2.LedStyle = NationalInstruments.UI.LedStyle.Round3D
        Me.ledOut2.Location = New System.Drawing.Point(235, 31)
        Me.ledOut2.Margin = New System.Windows.Forms.Padding(0)
        Me.ledOut2.Name = "ledOut2"
        CType(Me.ledOut2, NationalInstruments.UI.WindowsForms.Boolean).OffColor = System.Drawing.Color.RosyBrown
        CType(Me.ledOut2, NationalInstruments.UI.WindowsForms.Boolean).OnColor = System.Drawing.Color.Red
        Me.ledOut2.Size = New System.Drawing.Size(28, 28)
        Me.ledOut2.TabIndex = 178
        'ledOut3
        Me.ledOut3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ledOut3.LedStyle = NationalInstruments.UI.LedStyle.Round3D
        Me.ledOut3.Location = New System.Drawing.Point(207, 31)
        Me.ledOut3.Margin = New System.Windows.Forms.Padding(0)
        Me.ledOut3.Name = "ledOut3"
        CType(Me.ledOut3, NationalInstruments.UI.WindowsForms.Boolean).OffColor = System.Drawing.Color.RosyBrown
        CType(Me.ledOut3, NationalInstruments.UI.WindowsForms.Boolean).OnColor = System.Drawing.Color.Red
        Me.ledOut3.Size = New System.Drawing.Size(28, 28)
        Me.ledOut3.TabIndex = 177
        'ledOut4
        Me.ledOut4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ledOut4.LedStyle = NationalInstruments.UI.LedStyle.Round3D
        Me.ledOut4.Location = New System.Drawing.Point(179, 31)
        Me.ledOut4.Margin = New System.Windows.Forms.Padding(0)
        Me.ledOut4.Name = "ledOut4"
        CType(Me.ledOut4, NationalInstruments.UI.WindowsForms.Boolean).OffColor = System.Drawing.Color.RosyBrown
        CType(Me.ledOut4, NationalInstruments.UI.WindowsForms.Boolean).OnColor = System.Drawing.Color.Red
        Me.ledOut4.Size = New System.Drawing.Size(28, 28)
        Me.ledOut4.TabIndex = 176
        'ledOut5
        Me.ledOut5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ledOut5.LedStyle = NationalInstruments.UI.LedStyle.Round3D
        Me.ledOut5.Location = New System.Drawing.Point(151, 31)
        Me.ledOut5.Margin = New System.Windows.Forms.Padding(0)
        Me.ledOut5.Name = "ledOut5"
        CType(Me.ledOut5, NationalInstruments.UI.WindowsForms.Boolean).OffColor = System.Drawing.Color.RosyBrown
        CType(Me.ledOut5, NationalInstruments.UI.WindowsForms.Boolean).OnColor = System.Drawing.Color.Red
        Me.ledOut5.Size = New System.Drawing.Size(28, 28)
        Me.ledOut5.TabIndex = 175
        'ledOut6
        Me.ledOut6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ledOut6.LedStyle = NationalInstruments.UI.LedStyle.Round3D
        Me.ledOut6.Location = New System.Drawing.Point(123, 31)
        Me.ledOut6.Margin = New System.Windows.Forms.Padding(0)
        Me.ledOut6.Name = "ledOut6"
        CType(Me.ledOut6, NationalInstruments.UI.WindowsForms.Boolean).OffColor = System.Drawing.Color.RosyBrown
        CType(Me.ledOut6, NationalInstruments.UI.WindowsForms.Boolean).OnColor = System.Drawing.Color.Red
        Me.ledOut6.Size = New System.Drawing.Size(28, 28)
        Me.ledOut6.TabIndex = 174
        'ledOut7
        Me.ledOut7.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ledOut7.LedStyle = NationalInstruments.UI.LedStyle.Round3D
        Me.ledOut7.Location = New System.Drawing.Point(95, 31)
        Me.ledOut7.Margin = New System.Windows.Forms.Padding(0)
        Me.ledOut7.Name = "ledOut7"
        CType(Me.ledOut7, NationalInstruments.UI.WindowsForms.Boolean).OffColor = System.Drawing.Color.RosyBrown
        CType(Me.ledOut7, NationalInstruments.UI.WindowsForms.Boolean).OnColor = System.Drawing.Color.Red
        Me.ledOut7.Size = New System.Drawing.Size(28, 28)
        Me.ledOut7.TabIndex = 173
        'ledOut8
        Me.ledOut8.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ledOut8.LedStyle = NationalInstruments.UI.LedStyle.Round3D
        Me.ledOut8.Location = New System.Drawing.Point(67, 31)
        Me.ledOut8.Margin = New System.Windows.Forms.Padding(0)
        Me.ledOut8.Name = "ledOut8"
        CType(Me.ledOut8, NationalInstruments.UI.WindowsForms.Boolean).OffColor = System.Drawing.Color.RosyBrown
        CType(Me.ledOut8, NationalInstruments.UI.WindowsForms.Boolean).OnColor = System.Drawing.Color.Red
        Me.ledOut8.Size = New System.Drawing.Size(28, 28)
        Me.ledOut8.TabIndex = 172
        'Label42
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(8, 19)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(47, 13)
        Me.Label42.TabIndex = 163
        Me.Label42.Text = "Line No:"
        'Label43
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(8, 38)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(44, 13)
        Me.Label43.TabIndex = 162
        Me.Label43.Text = "Activity:"
        'Label44
        Me.Label44.AutoSize = True
        Me.Label44.Location = New System.Drawing.Point(8, 58)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(52, 13)
        Me.Label44.TabIndex = 161
        Me.Label44.Text = "D pin No:"
        'Label29
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(294, 19)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(26, 13)
        Me.Label29.TabIndex = 160
        Me.Label29.Text = "Hex"
        'Label20
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(74, 19)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(13, 13)
        Me.Label20.TabIndex = 159
        Me.Label20.Text = "8"
        'Label19
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(103, 19)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(13, 13)
        Me.Label19.TabIndex = 158
        Me.Label19.Text = "7"
        'Label18
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(130, 19)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(13, 13)
        Me.Label18.TabIndex = 157
        Me.Label18.Text = "6"
        'Label17
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(158, 19)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(13, 13)
        Me.Label17.TabIndex = 156
        Me.Label17.Text = "5"
        'Label16
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(186, 19)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(13, 13)
        Me.Label16.TabIndex = 155
        Me.Label16.Text = "4"
        'Label15
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(214, 19)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(13, 13)
        Me.Label15.TabIndex = 154
        Me.Label15.Text = "3"
        'Label9
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(243, 19)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(13, 13)
        Me.Label9.TabIndex = 153
        Me.Label9.Text = "2"
        'Label4
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(270, 19)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(13, 13)
        Me.Label4.TabIndex = 152
        Me.Label4.Text = "1"
        'txtPortOutValue
        Me.txtPortOutValue.Enabled = False
        Me.txtPortOutValue.Location = New System.Drawing.Point(296, 35)
        Me.txtPortOutValue.Name = "txtPortOutValue"
        Me.txtPortOutValue.Size = New System.Drawing.Size(22, 20)
        Me.txtPortOutValue.TabIndex = 151
        Me.txtPortOutValue.Text = "00"
        Me.txtPortOutValue.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'ToolStrip
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewToolStripButton, Me.ToolStripSeparator1, Me.ResetCOMPortToolStripButton})
        Me.ToolStrip.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.Size = New System.Drawing.Size(676, 39)
        Me.ToolStrip.TabIndex = 110
        Me.ToolStrip.Text = "ToolStrip"
        'NewToolStripButton
        Me.NewToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.NewToolStripButton.Enabled = False
        Me.NewToolStripButton.Image = CType(resources.GetObject("NewToolStripButton.Image"), System.Drawing.Image)
        Me.NewToolStripButton.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.NewToolStripButton.ImageTransparentColor = System.Drawing.Color.Fuchsia
        Me.NewToolStripButton.Name = "NewToolStripButton"
        Me.NewToolStripButton.Size = New System.Drawing.Size(36, 36)
        Me.NewToolStripButton.Text = "Clear current TTL outputs"
        'ToolStripSeparator1
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 39)
        'ResetCOMPortToolStripButton
        Me.ResetCOMPortToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ResetCOMPortToolStripButton.Enabled = False
        Me.ResetCOMPortToolStripButton.Image = CType(resources.GetObject("ResetCOMPortToolStripButton.Image"), System.Drawing.Image)
        Me.ResetCOMPortToolStripButton.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ResetCOMPortToolStripButton.ImageTransparentColor = System.Drawing.Color.Fuchsia
        Me.ResetCOMPortToolStripButton.Name = "ResetCOMPortToolStripButton"
        Me.ResetCOMPortToolStripButton.Size = New System.Drawing.Size(36, 36)
        Me.ResetCOMPortToolStripButton.Text = "Reset serial port"
        'GroupBox4
        Me.GroupBox4.Controls.Add(Me.lblSD)
        Me.GroupBox4.Controls.Add(Me.Label8)
        Me.GroupBox4.Controls.Add(Me.cmdTTLCalibrationOn)
        Me.GroupBox4.Controls.Add(Me.Label5)
        Me.GroupBox4.Controls.Add(Me.lblMean)
        Me.GroupBox4.Controls.Add(Me.cmdTTLCalibrationStop)
        Me.GroupBox4.Controls.Add(Me.lblElapsed)
        Me.GroupBox4.Controls.Add(Me.cmdAutoDoubleTapTest)
        Me.GroupBox4.Location = New System.Drawing.Point(7, 248)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(662, 85)
        Me.GroupBox4.TabIndex = 113
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "USB TTL latency validation checks"
        'lblSD
        Me.lblSD.AutoSize = True
        Me.lblSD.Location = New System.Drawing.Point(469, 60)
        Me.lblSD.Name = "lblSD"
        Me.lblSD.Size = New System.Drawing.Size(25, 13)
        Me.lblSD.TabIndex = 115
        Me.lblSD.Text = "SD:"
        'lblMean
        Me.lblMean.AutoSize = True
        Me.lblMean.Location = New System.Drawing.Point(372, 60)
        Me.lblMean.Name = "lblMean"
        Me.lblMean.Size = New System.Drawing.Size(40, 13)
        Me.lblMean.TabIndex = 114
        Me.lblMean.Text = "Mean: "
        'GroupBox1
        Me.GroupBox1.Controls.Add(Me.lblSpeed)
        Me.GroupBox1.Controls.Add(Me.lblCOMPort)
        Me.GroupBox1.Controls.Add(Me.ledNotConnected)
        Me.GroupBox1.Controls.Add(Me.ledConnected)
        Me.GroupBox1.Location = New System.Drawing.Point(85, 66)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(64, 90)
        Me.GroupBox1.TabIndex = 114
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Status"
        'lblSpeed
        Me.lblSpeed.AutoSize = True
        Me.lblSpeed.Location = New System.Drawing.Point(10, 73)
        Me.lblSpeed.Name = "lblSpeed"
        Me.lblSpeed.Size = New System.Drawing.Size(43, 13)
        Me.lblSpeed.TabIndex = 181
        Me.lblSpeed.Text = "115200"
        'lblCOMPort
        Me.lblCOMPort.AutoSize = True
        Me.lblCOMPort.Location = New System.Drawing.Point(10, 50)
        Me.lblCOMPort.Name = "lblCOMPort"
        Me.lblCOMPort.Size = New System.Drawing.Size(45, 13)
        Me.lblCOMPort.TabIndex = 115
        Me.lblCOMPort.Text = "COMXX"
        'ledNotConnected
        Me.ledNotConnected.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ledNotConnected.LedStyle = NationalInstruments.UI.LedStyle.Round3D
        Me.ledNotConnected.Location = New System.Drawing.Point(31, 18)
        Me.ledNotConnected.Margin = New System.Windows.Forms.Padding(0)
        Me.ledNotConnected.Name = "ledNotConnected"
        CType(Me.ledNotConnected, NationalInstruments.UI.WindowsForms.Boolean).OffColor = System.Drawing.Color.DarkRed
        CType(Me.ledNotConnected, NationalInstruments.UI.WindowsForms.Boolean).OnColor = System.Drawing.Color.Red
        Me.ledNotConnected.Size = New System.Drawing.Size(28, 28)
        Me.ledNotConnected.TabIndex = 180
        'ledConnected
        Me.ledConnected.LedStyle = NationalInstruments.UI.LedStyle.Round3D
        Me.ledConnected.Location = New System.Drawing.Point(8, 18)
        Me.ledConnected.Name = "ledConnected"
        Me.ledConnected.Size = New System.Drawing.Size(28, 28)
        Me.ledConnected.TabIndex = 172
        'RichTextBox1
        Me.RichTextBox1.BackColor = System.Drawing.Color.White
        Me.RichTextBox1.Location = New System.Drawing.Point(155, 72)
        Me.RichTextBox1.Name = "RichTextBox1"
        Me.RichTextBox1.ReadOnly = True
        Me.RichTextBox1.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.ForcedHorizontal
        Me.RichTextBox1.Size = New System.Drawing.Size(514, 84)
        Me.RichTextBox1.TabIndex = 115
        Me.RichTextBox1.Text = resources.GetString("RichTextBox1.Text")
        'GroupBox5
        Me.GroupBox5.Controls.Add(Me.cmdCheckRegistry)
        Me.GroupBox5.Controls.Add(Me.lblLatencyTimer)
        Me.GroupBox5.Controls.Add(Me.lblSerialSpeed)
        Me.GroupBox5.Controls.Add(Me.Label3)
        Me.GroupBox5.Controls.Add(Me.cboPollingRate)
        Me.GroupBox5.Controls.Add(Me.cboCOMPort)
        Me.GroupBox5.Controls.Add(Me.cboCOMSpeed)
        Me.GroupBox5.Controls.Add(Me.cmdCheckSettings)
        Me.GroupBox5.Location = New System.Drawing.Point(7, 337)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(662, 65)
        Me.GroupBox5.TabIndex = 116
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Current driver settings"
        'cmdCheckRegistry
        Me.cmdCheckRegistry.Location = New System.Drawing.Point(469, 34)
        Me.cmdCheckRegistry.Name = "cmdCheckRegistry"
        Me.cmdCheckRegistry.Size = New System.Drawing.Size(100, 23)
        Me.cmdCheckRegistry.TabIndex = 118
        Me.cmdCheckRegistry.Text = "Check Drivers"
        Me.cmdCheckRegistry.UseVisualStyleBackColor = True
        'lblLatencyTimer
        Me.lblLatencyTimer.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLatencyTimer.Location = New System.Drawing.Point(239, 18)
        Me.lblLatencyTimer.Name = "lblLatencyTimer"
        Me.lblLatencyTimer.Size = New System.Drawing.Size(102, 13)
        Me.lblLatencyTimer.TabIndex = 119
        Me.lblLatencyTimer.Text = "Latency Timer (mS):"
        'lblSerialSpeed
        Me.lblSerialSpeed.AutoSize = True
        Me.lblSerialSpeed.Location = New System.Drawing.Point(149, 18)
        Me.lblSerialSpeed.Name = "lblSerialSpeed"
        Me.lblSerialSpeed.Size = New System.Drawing.Size(41, 13)
        Me.lblSerialSpeed.TabIndex = 118
        Me.lblSerialSpeed.Text = "Speed:"
        'Label3
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(5, 18)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(62, 13)
        Me.Label3.TabIndex = 117
        Me.Label3.Text = "Serial ports:"
        'cboPollingRate
        Me.cboPollingRate.Enabled = False
        Me.cboPollingRate.FormattingEnabled = True
        Me.cboPollingRate.Location = New System.Drawing.Point(239, 34)
        Me.cboPollingRate.Name = "cboPollingRate"
        Me.cboPollingRate.Size = New System.Drawing.Size(102, 21)
        Me.cboPollingRate.TabIndex = 117
        'cboCOMPort
        Me.cboCOMPort.FormattingEnabled = True
        Me.cboCOMPort.Location = New System.Drawing.Point(6, 34)
        Me.cboCOMPort.Name = "cboCOMPort"
        Me.cboCOMPort.Size = New System.Drawing.Size(121, 21)
        Me.cboCOMPort.TabIndex = 117
        'cboCOMSpeed
        Me.cboCOMSpeed.Enabled = False
        Me.cboCOMSpeed.FormattingEnabled = True
        Me.cboCOMSpeed.Location = New System.Drawing.Point(148, 34)
        Me.cboCOMSpeed.Name = "cboCOMSpeed"
        Me.cboCOMSpeed.Size = New System.Drawing.Size(70, 21)
        Me.cboCOMSpeed.TabIndex = 117
        Me.cboCOMSpeed.Text = "115,200"
        'cmdCheckSettings
        Me.cmdCheckSettings.Location = New System.Drawing.Point(575, 34)
        Me.cmdCheckSettings.Name = "cmdCheckSettings"
        Me.cmdCheckSettings.Size = New System.Drawing.Size(75, 23)
        Me.cmdCheckSettings.TabIndex = 117
        Me.cmdCheckSettings.Text = "&Apply"
        Me.cmdCheckSettings.UseVisualStyleBackColor = True
        'tmrOpenCOMPort
        Me.tmrOpenCOMPort.Interval = 1000
        'txtDebug
        Me.txtDebug.Location = New System.Drawing.Point(10, 497)
        Me.txtDebug.Multiline = True
        Me.txtDebug.Name = "txtDebug"
        Me.txtDebug.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtDebug.Size = New System.Drawing.Size(659, 325)
        Me.txtDebug.TabIndex = 115
        'cmdDebugClear
        Me.cmdDebugClear.Location = New System.Drawing.Point(595, 827)
        Me.cmdDebugClear.Name = "cmdDebugClear"
        Me.cmdDebugClear.Size = New System.Drawing.Size(74, 23)
        Me.cmdDebugClear.TabIndex = 116
        Me.cmdDebugClear.Text = "&Clear"
        Me.cmdDebugClear.UseVisualStyleBackColor = True
        'Label6
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(12, 475)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(39, 13)
        Me.Label6.TabIndex = 117
        Me.Label6.Text = "Debug"
        'chkDebug
        Me.chkDebug.AutoSize = True
        Me.chkDebug.Location = New System.Drawing.Point(57, 474)
        Me.chkDebug.Name = "chkDebug"
        Me.chkDebug.Size = New System.Drawing.Size(112, 17)
        Me.chkDebug.TabIndex = 118
        Me.chkDebug.Text = "Enable debugging"
        Me.chkDebug.UseVisualStyleBackColor = True
        'cmdTest
        Me.cmdTest.Location = New System.Drawing.Point(10, 828)
        Me.cmdTest.Name = "cmdTest"
        Me.cmdTest.Size = New System.Drawing.Size(75, 23)
        Me.cmdTest.TabIndex = 172
        Me.cmdTest.Text = "Test"
        Me.cmdTest.UseVisualStyleBackColor = True
        'frmMain
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(676, 454)
        Me.Controls.Add(Me.cmdTest)
        Me.Controls.Add(Me.chkDebug)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.cmdDebugClear)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.RichTextBox1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.txtDebug)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.ToolStrip)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.grpDebugging)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.cmdDone)
        Me.Controls.Add(Me.MenuStrip1)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximizeBox = False
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "JALROTEC USB TTL Configuration Utility"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpDebugging.ResumeLayout(False)
        Me.grpDebugging.PerformLayout()
        CType(Me.chtTimingTestData, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numTTCycles, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numCycleMS, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprTimingData, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.ledIn1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ledIn2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ledIn3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ledIn4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ledIn5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ledIn6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ledIn7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ledIn8, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.ledOut1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ledOut2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ledOut3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ledOut4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ledOut5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ledOut6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ledOut7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ledOut8, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.ledNotConnected, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ledConnected, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
