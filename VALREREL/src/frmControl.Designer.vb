Partial Class frmControl
    Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmControl))
        Me.tcMain = New System.Windows.Forms.TabControl
        Me.tpSetup = New System.Windows.Forms.TabPage
        Me.gbSetupConfig = New System.Windows.Forms.GroupBox
        Me.gbSetupControls = New System.Windows.Forms.GroupBox
        Me.lblRTOutputMessage = New System.Windows.Forms.Label
        Me.lblIndSDR = New System.Windows.Forms.Label
        Me.lblIndPRL = New System.Windows.Forms.Label
        Me.lblInd20mA = New System.Windows.Forms.Label
        Me.lblInd4mA = New System.Windows.Forms.Label
        Me.lblIndMP = New System.Windows.Forms.Label
        Me.lblIndLI = New System.Windows.Forms.Label
        Me.lblIndCD = New System.Windows.Forms.Label
        Me.lblIndCU = New System.Windows.Forms.Label
        Me.Label29 = New System.Windows.Forms.Label
        Me.Label28 = New System.Windows.Forms.Label
        Me.Label27 = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.btnRefreshSetup = New System.Windows.Forms.Button
        Me.txtBattery = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.btnApplySetup = New System.Windows.Forms.Button
        Me.cmbReject = New System.Windows.Forms.ComboBox
        Me.nudProbeLevel = New System.Windows.Forms.NumericUpDown
        Me.nud20Madis = New System.Windows.Forms.NumericUpDown
        Me.nud4Madis = New System.Windows.Forms.NumericUpDown
        Me.cmbMeasure = New System.Windows.Forms.ComboBox
        Me.txtProbeValue = New System.Windows.Forms.TextBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.cmbLogInt = New System.Windows.Forms.ComboBox
        Me.nudClockDown = New System.Windows.Forms.NumericUpDown
        Me.nudClockUp = New System.Windows.Forms.NumericUpDown
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtClock = New System.Windows.Forms.TextBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label31 = New System.Windows.Forms.Label
        Me.Label30 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.gbStatusOutput = New System.Windows.Forms.GroupBox
        Me.lblRTOutput = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.txtCurrentRT = New System.Windows.Forms.TextBox
        Me.lblPortActTime = New System.Windows.Forms.Label
        Me.pbrStatus = New System.Windows.Forms.ProgressBar
        Me.lblPauseTime = New System.Windows.Forms.Label
        Me.lblCmdStatus = New System.Windows.Forms.Label
        Me.lblCurrentCommand = New System.Windows.Forms.Label
        Me.btnTest = New System.Windows.Forms.Button
        Me.txtCommand = New System.Windows.Forms.TextBox
        Me.btnShowInd = New System.Windows.Forms.Button
        Me.btnClean = New System.Windows.Forms.Button
        Me.tpDownload = New System.Windows.Forms.TabPage
        Me.gbDownload = New System.Windows.Forms.GroupBox
        Me.btnViewDownload = New System.Windows.Forms.Button
        Me.gbDLBrowse = New System.Windows.Forms.GroupBox
        Me.btnDBrowse = New System.Windows.Forms.Button
        Me.txtDownloadDir = New System.Windows.Forms.TextBox
        Me.txtDFileName = New System.Windows.Forms.TextBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.gbDownloadHrs = New System.Windows.Forms.GroupBox
        Me.gbDFormat = New System.Windows.Forms.GroupBox
        Me.cmbDownFormat = New System.Windows.Forms.ComboBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.gbHours1 = New System.Windows.Forms.GroupBox
        Me.cmbDownloadHrs = New System.Windows.Forms.ComboBox
        Me.rbHours = New System.Windows.Forms.RadioButton
        Me.rbAll = New System.Windows.Forms.RadioButton
        Me.nudDownloadHrs = New System.Windows.Forms.NumericUpDown
        Me.gbReceived = New System.Windows.Forms.GroupBox
        Me.txtReceive = New System.Windows.Forms.TextBox
        Me.btnClear = New System.Windows.Forms.Button
        Me.btnDownload = New System.Windows.Forms.Button
        Me.tpView = New System.Windows.Forms.TabPage
        Me.gbRealTime = New System.Windows.Forms.GroupBox
        Me.LabelRTsleepMsg = New System.Windows.Forms.Label
        Me.cbRTSave = New System.Windows.Forms.CheckBox
        Me.gbRTDownload = New System.Windows.Forms.GroupBox
        Me.btnRTBrowse = New System.Windows.Forms.Button
        Me.txtRTDownloadDir = New System.Windows.Forms.TextBox
        Me.txtRTFileName = New System.Windows.Forms.TextBox
        Me.Label32 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.cmbOutputFormat = New System.Windows.Forms.ComboBox
        Me.lblRTTide = New System.Windows.Forms.Label
        Me.lblRTTime = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.cmbOutputInterval = New System.Windows.Forms.ComboBox
        Me.pnlSessionTime = New System.Windows.Forms.Panel
        Me.lblTime = New System.Windows.Forms.Label
        Me.lblStatus = New System.Windows.Forms.Label
        Me.mControl = New System.Windows.Forms.MainMenu(Me.components)
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.miNewConnection = New System.Windows.Forms.MenuItem
        Me.miCloseConnection = New System.Windows.Forms.MenuItem
        Me.miExit = New System.Windows.Forms.MenuItem
        Me.miInfo = New System.Windows.Forms.MenuItem
        Me.MenuItem2 = New System.Windows.Forms.MenuItem
        Me.miAbout = New System.Windows.Forms.MenuItem
        Me.rs232 = New System.IO.Ports.SerialPort(Me.components)
        Me.ilVALREREL = New System.Windows.Forms.ImageList(Me.components)
        Me.ttGeneral = New System.Windows.Forms.ToolTip(Me.components)
        Me.lblDataReceived = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.timerSerialInterrupt = New System.Windows.Forms.Timer(Me.components)
        Me.LabelCommsStatus = New System.Windows.Forms.Label
        Me.tcMain.SuspendLayout()
        Me.tpSetup.SuspendLayout()
        Me.gbSetupConfig.SuspendLayout()
        Me.gbSetupControls.SuspendLayout()
        CType(Me.nudProbeLevel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud20Madis, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud4Madis, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudClockDown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudClockUp, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbStatusOutput.SuspendLayout()
        Me.tpDownload.SuspendLayout()
        Me.gbDownload.SuspendLayout()
        Me.gbDLBrowse.SuspendLayout()
        Me.gbDownloadHrs.SuspendLayout()
        Me.gbDFormat.SuspendLayout()
        Me.gbHours1.SuspendLayout()
        CType(Me.nudDownloadHrs, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbReceived.SuspendLayout()
        Me.tpView.SuspendLayout()
        Me.gbRealTime.SuspendLayout()
        Me.gbRTDownload.SuspendLayout()
        Me.pnlSessionTime.SuspendLayout()
        Me.SuspendLayout()
        '
        'tcMain
        '
        Me.tcMain.Controls.Add(Me.tpSetup)
        Me.tcMain.Controls.Add(Me.tpDownload)
        Me.tcMain.Controls.Add(Me.tpView)
        Me.tcMain.HotTrack = True
        Me.tcMain.Location = New System.Drawing.Point(4, 4)
        Me.tcMain.Multiline = True
        Me.tcMain.Name = "tcMain"
        Me.tcMain.SelectedIndex = 0
        Me.tcMain.Size = New System.Drawing.Size(660, 540)
        Me.tcMain.SizeMode = System.Windows.Forms.TabSizeMode.Fixed
        Me.tcMain.TabIndex = 2
        '
        'tpSetup
        '
        Me.tpSetup.AllowDrop = True
        Me.tpSetup.Controls.Add(Me.gbSetupConfig)
        Me.tpSetup.Location = New System.Drawing.Point(4, 22)
        Me.tpSetup.Name = "tpSetup"
        Me.tpSetup.Size = New System.Drawing.Size(652, 514)
        Me.tpSetup.TabIndex = 0
        Me.tpSetup.Text = "Setup"
        '
        'gbSetupConfig
        '
        Me.gbSetupConfig.BackColor = System.Drawing.SystemColors.Control
        Me.gbSetupConfig.Controls.Add(Me.gbSetupControls)
        Me.gbSetupConfig.Controls.Add(Me.gbStatusOutput)
        Me.gbSetupConfig.Location = New System.Drawing.Point(8, 8)
        Me.gbSetupConfig.Name = "gbSetupConfig"
        Me.gbSetupConfig.Size = New System.Drawing.Size(636, 500)
        Me.gbSetupConfig.TabIndex = 1
        Me.gbSetupConfig.TabStop = False
        Me.gbSetupConfig.Text = "Setup Configuration"
        '
        'gbSetupControls
        '
        Me.gbSetupControls.Controls.Add(Me.lblRTOutputMessage)
        Me.gbSetupControls.Controls.Add(Me.lblIndSDR)
        Me.gbSetupControls.Controls.Add(Me.lblIndPRL)
        Me.gbSetupControls.Controls.Add(Me.lblInd20mA)
        Me.gbSetupControls.Controls.Add(Me.lblInd4mA)
        Me.gbSetupControls.Controls.Add(Me.lblIndMP)
        Me.gbSetupControls.Controls.Add(Me.lblIndLI)
        Me.gbSetupControls.Controls.Add(Me.lblIndCD)
        Me.gbSetupControls.Controls.Add(Me.lblIndCU)
        Me.gbSetupControls.Controls.Add(Me.Label29)
        Me.gbSetupControls.Controls.Add(Me.Label28)
        Me.gbSetupControls.Controls.Add(Me.Label27)
        Me.gbSetupControls.Controls.Add(Me.Label26)
        Me.gbSetupControls.Controls.Add(Me.Label25)
        Me.gbSetupControls.Controls.Add(Me.Label16)
        Me.gbSetupControls.Controls.Add(Me.btnRefreshSetup)
        Me.gbSetupControls.Controls.Add(Me.txtBattery)
        Me.gbSetupControls.Controls.Add(Me.Label2)
        Me.gbSetupControls.Controls.Add(Me.btnApplySetup)
        Me.gbSetupControls.Controls.Add(Me.cmbReject)
        Me.gbSetupControls.Controls.Add(Me.nudProbeLevel)
        Me.gbSetupControls.Controls.Add(Me.nud20Madis)
        Me.gbSetupControls.Controls.Add(Me.nud4Madis)
        Me.gbSetupControls.Controls.Add(Me.cmbMeasure)
        Me.gbSetupControls.Controls.Add(Me.txtProbeValue)
        Me.gbSetupControls.Controls.Add(Me.Label17)
        Me.gbSetupControls.Controls.Add(Me.Label15)
        Me.gbSetupControls.Controls.Add(Me.Label11)
        Me.gbSetupControls.Controls.Add(Me.cmbLogInt)
        Me.gbSetupControls.Controls.Add(Me.nudClockDown)
        Me.gbSetupControls.Controls.Add(Me.nudClockUp)
        Me.gbSetupControls.Controls.Add(Me.Label6)
        Me.gbSetupControls.Controls.Add(Me.Label5)
        Me.gbSetupControls.Controls.Add(Me.Label4)
        Me.gbSetupControls.Controls.Add(Me.Label3)
        Me.gbSetupControls.Controls.Add(Me.txtClock)
        Me.gbSetupControls.Controls.Add(Me.Label14)
        Me.gbSetupControls.Controls.Add(Me.Label13)
        Me.gbSetupControls.Controls.Add(Me.Label31)
        Me.gbSetupControls.Controls.Add(Me.Label30)
        Me.gbSetupControls.Controls.Add(Me.Label12)
        Me.gbSetupControls.Location = New System.Drawing.Point(8, 16)
        Me.gbSetupControls.Name = "gbSetupControls"
        Me.gbSetupControls.Size = New System.Drawing.Size(378, 472)
        Me.gbSetupControls.TabIndex = 53
        Me.gbSetupControls.TabStop = False
        '
        'lblRTOutputMessage
        '
        Me.lblRTOutputMessage.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRTOutputMessage.ForeColor = System.Drawing.Color.Red
        Me.lblRTOutputMessage.Location = New System.Drawing.Point(6, 421)
        Me.lblRTOutputMessage.Name = "lblRTOutputMessage"
        Me.lblRTOutputMessage.Size = New System.Drawing.Size(358, 24)
        Me.lblRTOutputMessage.TabIndex = 62
        Me.lblRTOutputMessage.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblIndSDR
        '
        Me.lblIndSDR.BackColor = System.Drawing.Color.Red
        Me.lblIndSDR.Location = New System.Drawing.Point(355, 262)
        Me.lblIndSDR.Name = "lblIndSDR"
        Me.lblIndSDR.Size = New System.Drawing.Size(14, 12)
        Me.lblIndSDR.TabIndex = 61
        Me.lblIndSDR.Visible = False
        '
        'lblIndPRL
        '
        Me.lblIndPRL.BackColor = System.Drawing.Color.Red
        Me.lblIndPRL.Location = New System.Drawing.Point(355, 232)
        Me.lblIndPRL.Name = "lblIndPRL"
        Me.lblIndPRL.Size = New System.Drawing.Size(14, 12)
        Me.lblIndPRL.TabIndex = 60
        Me.lblIndPRL.Visible = False
        '
        'lblInd20mA
        '
        Me.lblInd20mA.BackColor = System.Drawing.Color.Red
        Me.lblInd20mA.Location = New System.Drawing.Point(355, 202)
        Me.lblInd20mA.Name = "lblInd20mA"
        Me.lblInd20mA.Size = New System.Drawing.Size(14, 12)
        Me.lblInd20mA.TabIndex = 59
        Me.lblInd20mA.Visible = False
        '
        'lblInd4mA
        '
        Me.lblInd4mA.BackColor = System.Drawing.Color.Red
        Me.lblInd4mA.Location = New System.Drawing.Point(355, 172)
        Me.lblInd4mA.Name = "lblInd4mA"
        Me.lblInd4mA.Size = New System.Drawing.Size(14, 12)
        Me.lblInd4mA.TabIndex = 58
        Me.lblInd4mA.Visible = False
        '
        'lblIndMP
        '
        Me.lblIndMP.BackColor = System.Drawing.Color.Red
        Me.lblIndMP.Location = New System.Drawing.Point(355, 142)
        Me.lblIndMP.Name = "lblIndMP"
        Me.lblIndMP.Size = New System.Drawing.Size(14, 12)
        Me.lblIndMP.TabIndex = 57
        Me.lblIndMP.Visible = False
        '
        'lblIndLI
        '
        Me.lblIndLI.BackColor = System.Drawing.Color.Red
        Me.lblIndLI.Location = New System.Drawing.Point(355, 112)
        Me.lblIndLI.Name = "lblIndLI"
        Me.lblIndLI.Size = New System.Drawing.Size(14, 12)
        Me.lblIndLI.TabIndex = 56
        Me.lblIndLI.Visible = False
        '
        'lblIndCD
        '
        Me.lblIndCD.BackColor = System.Drawing.Color.Red
        Me.lblIndCD.Location = New System.Drawing.Point(355, 82)
        Me.lblIndCD.Name = "lblIndCD"
        Me.lblIndCD.Size = New System.Drawing.Size(14, 12)
        Me.lblIndCD.TabIndex = 55
        Me.lblIndCD.Visible = False
        '
        'lblIndCU
        '
        Me.lblIndCU.BackColor = System.Drawing.Color.Red
        Me.lblIndCU.Location = New System.Drawing.Point(355, 52)
        Me.lblIndCU.Name = "lblIndCU"
        Me.lblIndCU.Size = New System.Drawing.Size(14, 12)
        Me.lblIndCU.TabIndex = 54
        Me.lblIndCU.Visible = False
        '
        'Label29
        '
        Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.Location = New System.Drawing.Point(281, 200)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(72, 16)
        Me.Label29.TabIndex = 50
        Me.Label29.Text = "cm"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label28
        '
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.Location = New System.Drawing.Point(281, 170)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(72, 16)
        Me.Label28.TabIndex = 49
        Me.Label28.Text = "cm"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label27
        '
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.Location = New System.Drawing.Point(281, 140)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(72, 16)
        Me.Label27.TabIndex = 48
        Me.Label27.Text = "seconds"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label26
        '
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(281, 110)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(72, 16)
        Me.Label26.TabIndex = 47
        Me.Label26.Text = "minutes"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label25
        '
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(281, 80)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(72, 16)
        Me.Label25.TabIndex = 46
        Me.Label25.Text = "seconds"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label16
        '
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(281, 50)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(72, 16)
        Me.Label16.TabIndex = 45
        Me.Label16.Text = "seconds"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnRefreshSetup
        '
        Me.btnRefreshSetup.BackColor = System.Drawing.Color.MediumSeaGreen
        Me.btnRefreshSetup.Location = New System.Drawing.Point(196, 376)
        Me.btnRefreshSetup.Name = "btnRefreshSetup"
        Me.btnRefreshSetup.Size = New System.Drawing.Size(72, 23)
        Me.btnRefreshSetup.TabIndex = 9
        Me.btnRefreshSetup.Text = "Refresh"
        Me.btnRefreshSetup.UseVisualStyleBackColor = False
        '
        'txtBattery
        '
        Me.txtBattery.Enabled = False
        Me.txtBattery.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBattery.Location = New System.Drawing.Point(201, 286)
        Me.txtBattery.Name = "txtBattery"
        Me.txtBattery.Size = New System.Drawing.Size(80, 24)
        Me.txtBattery.TabIndex = 8
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(8, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(184, 24)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "VALREREL Onboard Clock"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnApplySetup
        '
        Me.btnApplySetup.BackColor = System.Drawing.Color.DarkGray
        Me.btnApplySetup.Location = New System.Drawing.Point(294, 376)
        Me.btnApplySetup.Name = "btnApplySetup"
        Me.btnApplySetup.Size = New System.Drawing.Size(70, 23)
        Me.btnApplySetup.TabIndex = 10
        Me.btnApplySetup.Text = "Apply"
        Me.btnApplySetup.UseVisualStyleBackColor = False
        '
        'cmbReject
        '
        Me.cmbReject.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbReject.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbReject.ItemHeight = 18
        Me.cmbReject.Items.AddRange(New Object() {"0", "1", "2"})
        Me.cmbReject.Location = New System.Drawing.Point(201, 256)
        Me.cmbReject.MaxDropDownItems = 3
        Me.cmbReject.Name = "cmbReject"
        Me.cmbReject.Size = New System.Drawing.Size(80, 26)
        Me.cmbReject.TabIndex = 7
        Me.cmbReject.Tag = "0"
        '
        'nudProbeLevel
        '
        Me.nudProbeLevel.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudProbeLevel.Increment = New Decimal(New Integer() {100, 0, 0, 0})
        Me.nudProbeLevel.Location = New System.Drawing.Point(201, 226)
        Me.nudProbeLevel.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.nudProbeLevel.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudProbeLevel.Name = "nudProbeLevel"
        Me.nudProbeLevel.Size = New System.Drawing.Size(80, 24)
        Me.nudProbeLevel.TabIndex = 6
        Me.nudProbeLevel.Tag = "0"
        Me.nudProbeLevel.Value = New Decimal(New Integer() {900, 0, 0, 0})
        '
        'nud20Madis
        '
        Me.nud20Madis.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nud20Madis.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nud20Madis.Location = New System.Drawing.Point(201, 196)
        Me.nud20Madis.Maximum = New Decimal(New Integer() {2999, 0, 0, 0})
        Me.nud20Madis.Minimum = New Decimal(New Integer() {300, 0, 0, 0})
        Me.nud20Madis.Name = "nud20Madis"
        Me.nud20Madis.Size = New System.Drawing.Size(80, 24)
        Me.nud20Madis.TabIndex = 5
        Me.nud20Madis.Tag = "0"
        Me.nud20Madis.Value = New Decimal(New Integer() {950, 0, 0, 0})
        '
        'nud4Madis
        '
        Me.nud4Madis.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nud4Madis.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nud4Madis.Location = New System.Drawing.Point(201, 166)
        Me.nud4Madis.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
        Me.nud4Madis.Minimum = New Decimal(New Integer() {50, 0, 0, 0})
        Me.nud4Madis.Name = "nud4Madis"
        Me.nud4Madis.Size = New System.Drawing.Size(80, 24)
        Me.nud4Madis.TabIndex = 4
        Me.nud4Madis.Tag = "0"
        Me.nud4Madis.Value = New Decimal(New Integer() {51, 0, 0, 0})
        '
        'cmbMeasure
        '
        Me.cmbMeasure.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMeasure.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbMeasure.ItemHeight = 18
        Me.cmbMeasure.Items.AddRange(New Object() {"60", "120", "180", "240"})
        Me.cmbMeasure.Location = New System.Drawing.Point(201, 136)
        Me.cmbMeasure.MaxDropDownItems = 4
        Me.cmbMeasure.Name = "cmbMeasure"
        Me.cmbMeasure.Size = New System.Drawing.Size(80, 26)
        Me.cmbMeasure.TabIndex = 3
        Me.cmbMeasure.Tag = "0"
        '
        'txtProbeValue
        '
        Me.txtProbeValue.Enabled = False
        Me.txtProbeValue.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtProbeValue.Location = New System.Drawing.Point(201, 316)
        Me.txtProbeValue.Name = "txtProbeValue"
        Me.txtProbeValue.Size = New System.Drawing.Size(168, 24)
        Me.txtProbeValue.TabIndex = 20
        '
        'Label17
        '
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(8, 316)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(184, 24)
        Me.Label17.TabIndex = 19
        Me.Label17.Text = "Probe Status"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label15
        '
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(8, 286)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(184, 24)
        Me.Label15.TabIndex = 17
        Me.Label15.Text = "Battery Voltage"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(8, 196)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(184, 24)
        Me.Label11.TabIndex = 13
        Me.Label11.Text = "20 mA Distance"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbLogInt
        '
        Me.cmbLogInt.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbLogInt.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbLogInt.ItemHeight = 18
        Me.cmbLogInt.Items.AddRange(New Object() {"1", "2", "5", "6", "10", "15", "20", "30"})
        Me.cmbLogInt.Location = New System.Drawing.Point(201, 106)
        Me.cmbLogInt.MaxDropDownItems = 7
        Me.cmbLogInt.Name = "cmbLogInt"
        Me.cmbLogInt.Size = New System.Drawing.Size(80, 26)
        Me.cmbLogInt.TabIndex = 2
        Me.cmbLogInt.Tag = "0"
        '
        'nudClockDown
        '
        Me.nudClockDown.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudClockDown.Location = New System.Drawing.Point(201, 76)
        Me.nudClockDown.Maximum = New Decimal(New Integer() {30, 0, 0, 0})
        Me.nudClockDown.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudClockDown.Name = "nudClockDown"
        Me.nudClockDown.Size = New System.Drawing.Size(80, 24)
        Me.nudClockDown.TabIndex = 1
        Me.nudClockDown.Tag = "0"
        Me.nudClockDown.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'nudClockUp
        '
        Me.nudClockUp.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudClockUp.Location = New System.Drawing.Point(201, 46)
        Me.nudClockUp.Maximum = New Decimal(New Integer() {30, 0, 0, 0})
        Me.nudClockUp.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudClockUp.Name = "nudClockUp"
        Me.nudClockUp.Size = New System.Drawing.Size(80, 24)
        Me.nudClockUp.TabIndex = 0
        Me.nudClockUp.Tag = "0"
        Me.nudClockUp.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(8, 136)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(184, 24)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "Measure Period"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(8, 106)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(184, 24)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "Logging Interval"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(8, 76)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(184, 24)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Adjust Clock Down"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(8, 46)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(184, 24)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Adjust Clock Up"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtClock
        '
        Me.txtClock.Enabled = False
        Me.txtClock.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtClock.Location = New System.Drawing.Point(201, 16)
        Me.txtClock.Name = "txtClock"
        Me.txtClock.Size = New System.Drawing.Size(168, 24)
        Me.txtClock.TabIndex = 6
        '
        'Label14
        '
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(8, 256)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(184, 24)
        Me.Label14.TabIndex = 16
        Me.Label14.Text = "Std Deviation Rejection"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label13
        '
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(8, 166)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(184, 24)
        Me.Label13.TabIndex = 15
        Me.Label13.Text = "4 mA Distance"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label31
        '
        Me.Label31.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.Location = New System.Drawing.Point(281, 290)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(72, 16)
        Me.Label31.TabIndex = 52
        Me.Label31.Text = "DC"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label30
        '
        Me.Label30.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.Location = New System.Drawing.Point(281, 230)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(72, 16)
        Me.Label30.TabIndex = 51
        Me.Label30.Text = "cm"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label12
        '
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(3, 225)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(198, 24)
        Me.Label12.TabIndex = 14
        Me.Label12.Text = "Probe Height above Datum"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'gbStatusOutput
        '
        Me.gbStatusOutput.Controls.Add(Me.lblRTOutput)
        Me.gbStatusOutput.Controls.Add(Me.Label18)
        Me.gbStatusOutput.Controls.Add(Me.txtCurrentRT)
        Me.gbStatusOutput.Controls.Add(Me.lblPortActTime)
        Me.gbStatusOutput.Controls.Add(Me.pbrStatus)
        Me.gbStatusOutput.Controls.Add(Me.lblPauseTime)
        Me.gbStatusOutput.Controls.Add(Me.lblCmdStatus)
        Me.gbStatusOutput.Controls.Add(Me.lblCurrentCommand)
        Me.gbStatusOutput.Controls.Add(Me.btnTest)
        Me.gbStatusOutput.Controls.Add(Me.txtCommand)
        Me.gbStatusOutput.Controls.Add(Me.btnShowInd)
        Me.gbStatusOutput.Controls.Add(Me.btnClean)
        Me.gbStatusOutput.Location = New System.Drawing.Point(384, 16)
        Me.gbStatusOutput.Name = "gbStatusOutput"
        Me.gbStatusOutput.Size = New System.Drawing.Size(246, 472)
        Me.gbStatusOutput.TabIndex = 54
        Me.gbStatusOutput.TabStop = False
        '
        'lblRTOutput
        '
        Me.lblRTOutput.Location = New System.Drawing.Point(104, 376)
        Me.lblRTOutput.Name = "lblRTOutput"
        Me.lblRTOutput.Size = New System.Drawing.Size(120, 16)
        Me.lblRTOutput.TabIndex = 65
        Me.lblRTOutput.Visible = False
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(8, 376)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(108, 16)
        Me.Label18.TabIndex = 64
        Me.Label18.Text = "Current RT Output"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label18.Visible = False
        '
        'txtCurrentRT
        '
        Me.txtCurrentRT.Location = New System.Drawing.Point(8, 392)
        Me.txtCurrentRT.Name = "txtCurrentRT"
        Me.txtCurrentRT.Size = New System.Drawing.Size(192, 20)
        Me.txtCurrentRT.TabIndex = 63
        Me.txtCurrentRT.Visible = False
        '
        'lblPortActTime
        '
        Me.lblPortActTime.Location = New System.Drawing.Point(12, 293)
        Me.lblPortActTime.Name = "lblPortActTime"
        Me.lblPortActTime.Size = New System.Drawing.Size(104, 16)
        Me.lblPortActTime.TabIndex = 43
        Me.lblPortActTime.Visible = False
        '
        'pbrStatus
        '
        Me.pbrStatus.Location = New System.Drawing.Point(8, 256)
        Me.pbrStatus.Name = "pbrStatus"
        Me.pbrStatus.Size = New System.Drawing.Size(230, 16)
        Me.pbrStatus.Step = 33
        Me.pbrStatus.TabIndex = 42
        '
        'lblPauseTime
        '
        Me.lblPauseTime.Location = New System.Drawing.Point(12, 304)
        Me.lblPauseTime.Name = "lblPauseTime"
        Me.lblPauseTime.Size = New System.Drawing.Size(100, 16)
        Me.lblPauseTime.TabIndex = 41
        Me.lblPauseTime.Visible = False
        '
        'lblCmdStatus
        '
        Me.lblCmdStatus.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCmdStatus.Location = New System.Drawing.Point(8, 40)
        Me.lblCmdStatus.Name = "lblCmdStatus"
        Me.lblCmdStatus.Size = New System.Drawing.Size(230, 213)
        Me.lblCmdStatus.TabIndex = 40
        Me.lblCmdStatus.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblCurrentCommand
        '
        Me.lblCurrentCommand.Location = New System.Drawing.Point(8, 16)
        Me.lblCurrentCommand.Name = "lblCurrentCommand"
        Me.lblCurrentCommand.Size = New System.Drawing.Size(230, 24)
        Me.lblCurrentCommand.TabIndex = 37
        Me.lblCurrentCommand.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnTest
        '
        Me.btnTest.Location = New System.Drawing.Point(176, 440)
        Me.btnTest.Name = "btnTest"
        Me.btnTest.Size = New System.Drawing.Size(40, 23)
        Me.btnTest.TabIndex = 35
        Me.btnTest.Text = "Test"
        Me.btnTest.Visible = False
        '
        'txtCommand
        '
        Me.txtCommand.Location = New System.Drawing.Point(8, 440)
        Me.txtCommand.Name = "txtCommand"
        Me.txtCommand.Size = New System.Drawing.Size(168, 20)
        Me.txtCommand.TabIndex = 34
        Me.txtCommand.Text = "&*CLOCKUP / 5"
        Me.txtCommand.Visible = False
        '
        'btnShowInd
        '
        Me.btnShowInd.Location = New System.Drawing.Point(160, 304)
        Me.btnShowInd.Name = "btnShowInd"
        Me.btnShowInd.Size = New System.Drawing.Size(64, 23)
        Me.btnShowInd.TabIndex = 62
        Me.btnShowInd.Text = "Show Ind"
        Me.btnShowInd.Visible = False
        '
        'btnClean
        '
        Me.btnClean.Location = New System.Drawing.Point(160, 336)
        Me.btnClean.Name = "btnClean"
        Me.btnClean.Size = New System.Drawing.Size(64, 23)
        Me.btnClean.TabIndex = 53
        Me.btnClean.Text = "Clean"
        Me.btnClean.Visible = False
        '
        'tpDownload
        '
        Me.tpDownload.Controls.Add(Me.gbDownload)
        Me.tpDownload.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tpDownload.ImageIndex = 0
        Me.tpDownload.Location = New System.Drawing.Point(4, 22)
        Me.tpDownload.Name = "tpDownload"
        Me.tpDownload.Size = New System.Drawing.Size(652, 514)
        Me.tpDownload.TabIndex = 1
        Me.tpDownload.Text = "Download"
        '
        'gbDownload
        '
        Me.gbDownload.Controls.Add(Me.btnViewDownload)
        Me.gbDownload.Controls.Add(Me.gbDLBrowse)
        Me.gbDownload.Controls.Add(Me.gbDownloadHrs)
        Me.gbDownload.Controls.Add(Me.gbReceived)
        Me.gbDownload.Controls.Add(Me.btnClear)
        Me.gbDownload.Controls.Add(Me.btnDownload)
        Me.gbDownload.Location = New System.Drawing.Point(8, 8)
        Me.gbDownload.Name = "gbDownload"
        Me.gbDownload.Size = New System.Drawing.Size(636, 500)
        Me.gbDownload.TabIndex = 0
        Me.gbDownload.TabStop = False
        '
        'btnViewDownload
        '
        Me.btnViewDownload.BackColor = System.Drawing.SystemColors.Control
        Me.btnViewDownload.Location = New System.Drawing.Point(120, 216)
        Me.btnViewDownload.Name = "btnViewDownload"
        Me.btnViewDownload.Size = New System.Drawing.Size(96, 26)
        Me.btnViewDownload.TabIndex = 3
        Me.btnViewDownload.Text = "View Download"
        Me.btnViewDownload.UseVisualStyleBackColor = False
        Me.btnViewDownload.Visible = False
        '
        'gbDLBrowse
        '
        Me.gbDLBrowse.Controls.Add(Me.btnDBrowse)
        Me.gbDLBrowse.Controls.Add(Me.txtDownloadDir)
        Me.gbDLBrowse.Controls.Add(Me.txtDFileName)
        Me.gbDLBrowse.Controls.Add(Me.Label22)
        Me.gbDLBrowse.Location = New System.Drawing.Point(8, 116)
        Me.gbDLBrowse.Name = "gbDLBrowse"
        Me.gbDLBrowse.Size = New System.Drawing.Size(620, 92)
        Me.gbDLBrowse.TabIndex = 1
        Me.gbDLBrowse.TabStop = False
        Me.gbDLBrowse.Text = "Download Location"
        '
        'btnDBrowse
        '
        Me.btnDBrowse.Location = New System.Drawing.Point(544, 26)
        Me.btnDBrowse.Name = "btnDBrowse"
        Me.btnDBrowse.Size = New System.Drawing.Size(64, 23)
        Me.btnDBrowse.TabIndex = 0
        Me.btnDBrowse.Text = "Browse..."
        Me.ttGeneral.SetToolTip(Me.btnDBrowse, "Select a directory where the logged data will be stored")
        '
        'txtDownloadDir
        '
        Me.txtDownloadDir.Enabled = False
        Me.txtDownloadDir.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDownloadDir.Location = New System.Drawing.Point(16, 24)
        Me.txtDownloadDir.MaxLength = 255
        Me.txtDownloadDir.Name = "txtDownloadDir"
        Me.txtDownloadDir.Size = New System.Drawing.Size(520, 24)
        Me.txtDownloadDir.TabIndex = 3
        '
        'txtDFileName
        '
        Me.txtDFileName.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDFileName.Location = New System.Drawing.Point(96, 58)
        Me.txtDFileName.MaxLength = 255
        Me.txtDFileName.Name = "txtDFileName"
        Me.txtDFileName.Size = New System.Drawing.Size(176, 24)
        Me.txtDFileName.TabIndex = 1
        '
        'Label22
        '
        Me.Label22.Location = New System.Drawing.Point(16, 58)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(80, 24)
        Me.Label22.TabIndex = 14
        Me.Label22.Text = "Log File Name"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'gbDownloadHrs
        '
        Me.gbDownloadHrs.Controls.Add(Me.gbDFormat)
        Me.gbDownloadHrs.Controls.Add(Me.gbHours1)
        Me.gbDownloadHrs.Location = New System.Drawing.Point(8, 12)
        Me.gbDownloadHrs.Name = "gbDownloadHrs"
        Me.gbDownloadHrs.Size = New System.Drawing.Size(620, 96)
        Me.gbDownloadHrs.TabIndex = 0
        Me.gbDownloadHrs.TabStop = False
        Me.gbDownloadHrs.Text = "Download Configuration"
        '
        'gbDFormat
        '
        Me.gbDFormat.Controls.Add(Me.cmbDownFormat)
        Me.gbDFormat.Controls.Add(Me.Label9)
        Me.gbDFormat.Location = New System.Drawing.Point(312, 13)
        Me.gbDFormat.Name = "gbDFormat"
        Me.gbDFormat.Size = New System.Drawing.Size(296, 76)
        Me.gbDFormat.TabIndex = 1
        Me.gbDFormat.TabStop = False
        '
        'cmbDownFormat
        '
        Me.cmbDownFormat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDownFormat.Items.AddRange(New Object() {"1", "2", "3"})
        Me.cmbDownFormat.Location = New System.Drawing.Point(200, 16)
        Me.cmbDownFormat.MaxDropDownItems = 3
        Me.cmbDownFormat.Name = "cmbDownFormat"
        Me.cmbDownFormat.Size = New System.Drawing.Size(56, 21)
        Me.cmbDownFormat.TabIndex = 0
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(8, 18)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(184, 16)
        Me.Label9.TabIndex = 1
        Me.Label9.Text = "Select a download format"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'gbHours1
        '
        Me.gbHours1.Controls.Add(Me.cmbDownloadHrs)
        Me.gbHours1.Controls.Add(Me.rbHours)
        Me.gbHours1.Controls.Add(Me.rbAll)
        Me.gbHours1.Controls.Add(Me.nudDownloadHrs)
        Me.gbHours1.Location = New System.Drawing.Point(8, 13)
        Me.gbHours1.Name = "gbHours1"
        Me.gbHours1.Size = New System.Drawing.Size(298, 76)
        Me.gbHours1.TabIndex = 0
        Me.gbHours1.TabStop = False
        '
        'cmbDownloadHrs
        '
        Me.cmbDownloadHrs.AllowDrop = True
        Me.cmbDownloadHrs.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDownloadHrs.Items.AddRange(New Object() {"2", "6", "12", "24", "48"})
        Me.cmbDownloadHrs.Location = New System.Drawing.Point(195, 16)
        Me.cmbDownloadHrs.MaxDropDownItems = 5
        Me.cmbDownloadHrs.Name = "cmbDownloadHrs"
        Me.cmbDownloadHrs.Size = New System.Drawing.Size(56, 21)
        Me.cmbDownloadHrs.TabIndex = 0
        '
        'rbHours
        '
        Me.rbHours.Checked = True
        Me.rbHours.Location = New System.Drawing.Point(8, 16)
        Me.rbHours.Name = "rbHours"
        Me.rbHours.Size = New System.Drawing.Size(184, 16)
        Me.rbHours.TabIndex = 0
        Me.rbHours.TabStop = True
        Me.rbHours.Text = "Select no. of hours to download"
        '
        'rbAll
        '
        Me.rbAll.Location = New System.Drawing.Point(8, 52)
        Me.rbAll.Name = "rbAll"
        Me.rbAll.Size = New System.Drawing.Size(88, 16)
        Me.rbAll.TabIndex = 2
        Me.rbAll.Text = "Download all"
        '
        'nudDownloadHrs
        '
        Me.nudDownloadHrs.Cursor = System.Windows.Forms.Cursors.Hand
        Me.nudDownloadHrs.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(4, Byte))
        Me.nudDownloadHrs.Increment = New Decimal(New Integer() {20, 0, 0, 0})
        Me.nudDownloadHrs.Location = New System.Drawing.Point(192, 16)
        Me.nudDownloadHrs.Maximum = New Decimal(New Integer() {32767, 0, 0, 0})
        Me.nudDownloadHrs.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudDownloadHrs.Name = "nudDownloadHrs"
        Me.nudDownloadHrs.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.nudDownloadHrs.Size = New System.Drawing.Size(64, 20)
        Me.nudDownloadHrs.TabIndex = 1
        Me.nudDownloadHrs.TabStop = False
        Me.nudDownloadHrs.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudDownloadHrs.Value = New Decimal(New Integer() {24, 0, 0, 0})
        Me.nudDownloadHrs.Visible = False
        '
        'gbReceived
        '
        Me.gbReceived.Controls.Add(Me.txtReceive)
        Me.gbReceived.Location = New System.Drawing.Point(8, 248)
        Me.gbReceived.Name = "gbReceived"
        Me.gbReceived.Size = New System.Drawing.Size(620, 240)
        Me.gbReceived.TabIndex = 0
        Me.gbReceived.TabStop = False
        Me.gbReceived.Text = "Received Data"
        '
        'txtReceive
        '
        Me.txtReceive.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtReceive.Location = New System.Drawing.Point(3, 16)
        Me.txtReceive.MaxLength = 99999999
        Me.txtReceive.Multiline = True
        Me.txtReceive.Name = "txtReceive"
        Me.txtReceive.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtReceive.Size = New System.Drawing.Size(614, 221)
        Me.txtReceive.TabIndex = 0
        '
        'btnClear
        '
        Me.btnClear.Location = New System.Drawing.Point(528, 216)
        Me.btnClear.Name = "btnClear"
        Me.btnClear.Size = New System.Drawing.Size(96, 26)
        Me.btnClear.TabIndex = 4
        Me.btnClear.Text = "Clear Screen"
        Me.ttGeneral.SetToolTip(Me.btnClear, "Erase ALL logged data on VALREREL")
        '
        'btnDownload
        '
        Me.btnDownload.BackColor = System.Drawing.Color.LightSteelBlue
        Me.btnDownload.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnDownload.Location = New System.Drawing.Point(16, 216)
        Me.btnDownload.Name = "btnDownload"
        Me.btnDownload.Size = New System.Drawing.Size(96, 26)
        Me.btnDownload.TabIndex = 2
        Me.btnDownload.Text = "Download"
        Me.ttGeneral.SetToolTip(Me.btnDownload, "Begin downloading data from VALREREL")
        Me.btnDownload.UseVisualStyleBackColor = False
        '
        'tpView
        '
        Me.tpView.Controls.Add(Me.gbRealTime)
        Me.tpView.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tpView.Location = New System.Drawing.Point(4, 22)
        Me.tpView.Name = "tpView"
        Me.tpView.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.tpView.Size = New System.Drawing.Size(652, 514)
        Me.tpView.TabIndex = 2
        Me.tpView.Text = "Real-time"
        '
        'gbRealTime
        '
        Me.gbRealTime.Controls.Add(Me.LabelRTsleepMsg)
        Me.gbRealTime.Controls.Add(Me.cbRTSave)
        Me.gbRealTime.Controls.Add(Me.gbRTDownload)
        Me.gbRealTime.Controls.Add(Me.Label24)
        Me.gbRealTime.Controls.Add(Me.Label23)
        Me.gbRealTime.Controls.Add(Me.Label10)
        Me.gbRealTime.Controls.Add(Me.Label8)
        Me.gbRealTime.Controls.Add(Me.cmbOutputFormat)
        Me.gbRealTime.Controls.Add(Me.lblRTTide)
        Me.gbRealTime.Controls.Add(Me.lblRTTime)
        Me.gbRealTime.Controls.Add(Me.Label7)
        Me.gbRealTime.Controls.Add(Me.cmbOutputInterval)
        Me.gbRealTime.Location = New System.Drawing.Point(8, 8)
        Me.gbRealTime.Name = "gbRealTime"
        Me.gbRealTime.Size = New System.Drawing.Size(636, 500)
        Me.gbRealTime.TabIndex = 0
        Me.gbRealTime.TabStop = False
        Me.gbRealTime.Text = "Real Time"
        '
        'LabelRTsleepMsg
        '
        Me.LabelRTsleepMsg.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelRTsleepMsg.ForeColor = System.Drawing.Color.Red
        Me.LabelRTsleepMsg.Location = New System.Drawing.Point(6, 433)
        Me.LabelRTsleepMsg.Name = "LabelRTsleepMsg"
        Me.LabelRTsleepMsg.Size = New System.Drawing.Size(610, 54)
        Me.LabelRTsleepMsg.TabIndex = 46
        Me.LabelRTsleepMsg.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cbRTSave
        '
        Me.cbRTSave.Location = New System.Drawing.Point(16, 56)
        Me.cbRTSave.Name = "cbRTSave"
        Me.cbRTSave.Size = New System.Drawing.Size(192, 16)
        Me.cbRTSave.TabIndex = 45
        Me.cbRTSave.Text = "Save real-time output to file"
        '
        'gbRTDownload
        '
        Me.gbRTDownload.Controls.Add(Me.btnRTBrowse)
        Me.gbRTDownload.Controls.Add(Me.txtRTDownloadDir)
        Me.gbRTDownload.Controls.Add(Me.txtRTFileName)
        Me.gbRTDownload.Controls.Add(Me.Label32)
        Me.gbRTDownload.Enabled = False
        Me.gbRTDownload.Location = New System.Drawing.Point(8, 78)
        Me.gbRTDownload.Name = "gbRTDownload"
        Me.gbRTDownload.Size = New System.Drawing.Size(620, 74)
        Me.gbRTDownload.TabIndex = 2
        Me.gbRTDownload.TabStop = False
        Me.gbRTDownload.Text = "Download Location"
        '
        'btnRTBrowse
        '
        Me.btnRTBrowse.Location = New System.Drawing.Point(544, 21)
        Me.btnRTBrowse.Name = "btnRTBrowse"
        Me.btnRTBrowse.Size = New System.Drawing.Size(64, 23)
        Me.btnRTBrowse.TabIndex = 0
        Me.btnRTBrowse.Text = "Browse..."
        Me.ttGeneral.SetToolTip(Me.btnRTBrowse, "Select a directory where the logged data will be stored")
        '
        'txtRTDownloadDir
        '
        Me.txtRTDownloadDir.Enabled = False
        Me.txtRTDownloadDir.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRTDownloadDir.Location = New System.Drawing.Point(16, 20)
        Me.txtRTDownloadDir.MaxLength = 255
        Me.txtRTDownloadDir.Name = "txtRTDownloadDir"
        Me.txtRTDownloadDir.Size = New System.Drawing.Size(520, 22)
        Me.txtRTDownloadDir.TabIndex = 3
        '
        'txtRTFileName
        '
        Me.txtRTFileName.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRTFileName.Location = New System.Drawing.Point(96, 46)
        Me.txtRTFileName.MaxLength = 255
        Me.txtRTFileName.Name = "txtRTFileName"
        Me.txtRTFileName.Size = New System.Drawing.Size(176, 24)
        Me.txtRTFileName.TabIndex = 1
        Me.ttGeneral.SetToolTip(Me.txtRTFileName, "File name where real-time output will be stored")
        '
        'Label32
        '
        Me.Label32.Location = New System.Drawing.Point(16, 46)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(80, 24)
        Me.Label32.TabIndex = 14
        Me.Label32.Text = "Log File Name"
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label24
        '
        Me.Label24.Location = New System.Drawing.Point(320, 16)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(48, 21)
        Me.Label24.TabIndex = 44
        Me.Label24.Text = "seconds"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label23
        '
        Me.Label23.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(8, 158)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(104, 40)
        Me.Label23.TabIndex = 43
        Me.Label23.Text = "Tide"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label10
        '
        Me.Label10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(8, 328)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(104, 40)
        Me.Label10.TabIndex = 42
        Me.Label10.Text = "Time"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(21, 16)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(80, 21)
        Me.Label8.TabIndex = 41
        Me.Label8.Text = "Output Format"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbOutputFormat
        '
        Me.cmbOutputFormat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbOutputFormat.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "7", "8", "9", "10"})
        Me.cmbOutputFormat.Location = New System.Drawing.Point(101, 16)
        Me.cmbOutputFormat.MaxDropDownItems = 9
        Me.cmbOutputFormat.Name = "cmbOutputFormat"
        Me.cmbOutputFormat.Size = New System.Drawing.Size(48, 21)
        Me.cmbOutputFormat.TabIndex = 1
        Me.ttGeneral.SetToolTip(Me.cmbOutputFormat, "Chose which real-time output is displayed")
        '
        'lblRTTide
        '
        Me.lblRTTide.Font = New System.Drawing.Font("Microsoft Sans Serif", 84.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRTTide.ForeColor = System.Drawing.Color.FromArgb(CType(CType(50, Byte), Integer), CType(CType(90, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.lblRTTide.Location = New System.Drawing.Point(48, 206)
        Me.lblRTTide.Name = "lblRTTide"
        Me.lblRTTide.Size = New System.Drawing.Size(560, 132)
        Me.lblRTTide.TabIndex = 38
        Me.lblRTTide.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblRTTime
        '
        Me.lblRTTime.Font = New System.Drawing.Font("Microsoft Sans Serif", 84.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRTTime.ForeColor = System.Drawing.Color.FromArgb(CType(CType(50, Byte), Integer), CType(CType(90, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.lblRTTime.Location = New System.Drawing.Point(48, 378)
        Me.lblRTTime.Name = "lblRTTime"
        Me.lblRTTime.Size = New System.Drawing.Size(560, 132)
        Me.lblRTTime.TabIndex = 37
        Me.lblRTTime.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(184, 16)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(80, 21)
        Me.Label7.TabIndex = 28
        Me.Label7.Text = "Output Interval"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbOutputInterval
        '
        Me.cmbOutputInterval.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbOutputInterval.Items.AddRange(New Object() {"0", "5", "10", "15", "30", "60"})
        Me.cmbOutputInterval.Location = New System.Drawing.Point(264, 16)
        Me.cmbOutputInterval.MaxDropDownItems = 5
        Me.cmbOutputInterval.Name = "cmbOutputInterval"
        Me.cmbOutputInterval.Size = New System.Drawing.Size(56, 21)
        Me.cmbOutputInterval.TabIndex = 0
        Me.ttGeneral.SetToolTip(Me.cmbOutputInterval, "Select a output interval to start real-time output (0 - Disable)")
        '
        'pnlSessionTime
        '
        Me.pnlSessionTime.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlSessionTime.Controls.Add(Me.lblTime)
        Me.pnlSessionTime.Controls.Add(Me.lblStatus)
        Me.pnlSessionTime.Location = New System.Drawing.Point(24, 550)
        Me.pnlSessionTime.Name = "pnlSessionTime"
        Me.pnlSessionTime.Size = New System.Drawing.Size(152, 24)
        Me.pnlSessionTime.TabIndex = 14
        '
        'lblTime
        '
        Me.lblTime.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTime.Location = New System.Drawing.Point(84, 3)
        Me.lblTime.Name = "lblTime"
        Me.lblTime.Size = New System.Drawing.Size(56, 16)
        Me.lblTime.TabIndex = 13
        Me.lblTime.Text = "00:00:00"
        Me.lblTime.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblStatus
        '
        Me.lblStatus.Location = New System.Drawing.Point(6, 3)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(80, 16)
        Me.lblStatus.TabIndex = 12
        Me.lblStatus.Text = "Disconnected"
        Me.lblStatus.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'mControl
        '
        Me.mControl.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem1, Me.miInfo})
        '
        'MenuItem1
        '
        Me.MenuItem1.Index = 0
        Me.MenuItem1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.miNewConnection, Me.miCloseConnection, Me.miExit})
        Me.MenuItem1.Text = "File"
        '
        'miNewConnection
        '
        Me.miNewConnection.Index = 0
        Me.miNewConnection.Text = "&New Connection"
        '
        'miCloseConnection
        '
        Me.miCloseConnection.Index = 1
        Me.miCloseConnection.Text = "Close Connection"
        '
        'miExit
        '
        Me.miExit.Index = 2
        Me.miExit.Text = "&Exit"
        '
        'miInfo
        '
        Me.miInfo.Index = 1
        Me.miInfo.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem2, Me.miAbout})
        Me.miInfo.Text = "Info"
        '
        'MenuItem2
        '
        Me.MenuItem2.Index = 0
        Me.MenuItem2.Text = "VALREREL Utility Help"
        Me.MenuItem2.Visible = False
        '
        'miAbout
        '
        Me.miAbout.Index = 1
        Me.miAbout.Text = "&About VALREREL Utility"
        '
        'rs232
        '
        Me.rs232.ReadBufferSize = 8192
        Me.rs232.WriteBufferSize = 8192
        '
        'ilVALREREL
        '
        Me.ilVALREREL.ImageStream = CType(resources.GetObject("ilVALREREL.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ilVALREREL.TransparentColor = System.Drawing.Color.Transparent
        Me.ilVALREREL.Images.SetKeyName(0, "")
        '
        'ttGeneral
        '
        Me.ttGeneral.AutoPopDelay = 5000
        Me.ttGeneral.InitialDelay = 250
        Me.ttGeneral.ReshowDelay = 100
        '
        'lblDataReceived
        '
        Me.lblDataReceived.BackColor = System.Drawing.Color.Red
        Me.lblDataReceived.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDataReceived.Location = New System.Drawing.Point(336, 558)
        Me.lblDataReceived.Name = "lblDataReceived"
        Me.lblDataReceived.Size = New System.Drawing.Size(16, 10)
        Me.lblDataReceived.TabIndex = 15
        Me.lblDataReceived.Visible = False
        '
        'Label21
        '
        Me.Label21.Location = New System.Drawing.Point(256, 555)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(80, 16)
        Me.Label21.TabIndex = 16
        Me.Label21.Text = "Data Received"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label21.Visible = False
        '
        'timerSerialInterrupt
        '
        Me.timerSerialInterrupt.Enabled = True
        Me.timerSerialInterrupt.Interval = 200
        '
        'LabelCommsStatus
        '
        Me.LabelCommsStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelCommsStatus.Location = New System.Drawing.Point(358, 555)
        Me.LabelCommsStatus.Name = "LabelCommsStatus"
        Me.LabelCommsStatus.Size = New System.Drawing.Size(302, 15)
        Me.LabelCommsStatus.TabIndex = 17
        Me.LabelCommsStatus.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'frmControl
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(675, 587)
        Me.Controls.Add(Me.LabelCommsStatus)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.lblDataReceived)
        Me.Controls.Add(Me.tcMain)
        Me.Controls.Add(Me.pnlSessionTime)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Menu = Me.mControl
        Me.Name = "frmControl"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "VALREREL Utility - SYTAVEL BridaRel"
        Me.tcMain.ResumeLayout(False)
        Me.tpSetup.ResumeLayout(False)
        Me.gbSetupConfig.ResumeLayout(False)
        Me.gbSetupControls.ResumeLayout(False)
        Me.gbSetupControls.PerformLayout()
        CType(Me.nudProbeLevel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud20Madis, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud4Madis, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudClockDown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudClockUp, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbStatusOutput.ResumeLayout(False)
        Me.gbStatusOutput.PerformLayout()
        Me.tpDownload.ResumeLayout(False)
        Me.gbDownload.ResumeLayout(False)
        Me.gbDLBrowse.ResumeLayout(False)
        Me.gbDLBrowse.PerformLayout()
        Me.gbDownloadHrs.ResumeLayout(False)
        Me.gbDFormat.ResumeLayout(False)
        Me.gbHours1.ResumeLayout(False)
        CType(Me.nudDownloadHrs, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbReceived.ResumeLayout(False)
        Me.gbReceived.PerformLayout()
        Me.tpView.ResumeLayout(False)
        Me.gbRealTime.ResumeLayout(False)
        Me.gbRTDownload.ResumeLayout(False)
        Me.gbRTDownload.PerformLayout()
        Me.pnlSessionTime.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
