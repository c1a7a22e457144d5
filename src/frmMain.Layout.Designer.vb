Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.tmrClearToolstripText = New System.Windows.Forms.Timer(Me.components)
        Me.btnSetStartupScript = New System.Windows.Forms.Button
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.grbUpdateConfig = New System.Windows.Forms.GroupBox
        Me.lblModifiedFilesList = New System.Windows.Forms.Label
        Me.lblModifiedFilesHead = New System.Windows.Forms.Label
        Me.btnStartPrograms = New System.Windows.Forms.Button
        Me.btnStopPrograms = New System.Windows.Forms.Button
        Me.btnSimulate = New System.Windows.Forms.Button
        Me.btnShowLog = New System.Windows.Forms.Button
        Me.btnUpdateConfig = New System.Windows.Forms.Button
        Me.grbOperationalMOde = New System.Windows.Forms.GroupBox
        Me.rdbModeRelayPaclink = New System.Windows.Forms.RadioButton
        Me.rdbModePaclink = New System.Windows.Forms.RadioButton
        Me.rdbDisableStartup = New System.Windows.Forms.RadioButton
        Me.rdbPaclinkScheduler = New System.Windows.Forms.RadioButton
        Me.rdbModePacket = New System.Windows.Forms.RadioButton
        Me.rdbModePacketRelay = New System.Windows.Forms.RadioButton
        Me.lblTabGeneral = New System.Windows.Forms.Label
        Me.TabPage4 = New System.Windows.Forms.TabPage
        Me.grbRMSRelay = New System.Windows.Forms.GroupBox
        Me.rbtOpModeHoldForInternet = New System.Windows.Forms.RadioButton
        Me.rbtOpModeRadioOnly = New System.Windows.Forms.RadioButton
        Me.rbtOpModeNormal = New System.Windows.Forms.RadioButton
        Me.GroupBox8 = New System.Windows.Forms.GroupBox
        Me.lblTacticalAccountsList = New System.Windows.Forms.Label
        Me.lblTacticalAccountsHead = New System.Windows.Forms.Label
        Me.grbSelectProfile = New System.Windows.Forms.GroupBox
        Me.btnReadCurrent = New System.Windows.Forms.Button
        Me.ComboBox1 = New System.Windows.Forms.ComboBox
        Me.btnDeleteProfile = New System.Windows.Forms.Button
        Me.lblProfile = New System.Windows.Forms.Label
        Me.btnNewProfile = New System.Windows.Forms.Button
        Me.lblTabStationInfoWinlink = New System.Windows.Forms.Label
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.nudMaxStreams = New System.Windows.Forms.NumericUpDown
        Me.nudMaxFrames = New System.Windows.Forms.NumericUpDown
        Me.nudPacketLength = New System.Windows.Forms.NumericUpDown
        Me.Label23 = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.grbPasswordCodes = New System.Windows.Forms.GroupBox
        Me.ckbShowPasswords = New System.Windows.Forms.CheckBox
        Me.txtRMSBaseCallsign = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.txtWinlinkPW = New System.Windows.Forms.TextBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.txtEmailPW = New System.Windows.Forms.TextBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.grbUserLocation = New System.Windows.Forms.GroupBox
        Me.txtDARESteam = New System.Windows.Forms.TextBox
        Me.lblCALLANIATeam = New System.Windows.Forms.Label
        Me.txtExercise = New System.Windows.Forms.TextBox
        Me.lblExercise = New System.Windows.Forms.Label
        Me.txtCallsign = New System.Windows.Forms.TextBox
        Me.lblCallsign = New System.Windows.Forms.Label
        Me.txtLocator = New System.Windows.Forms.TextBox
        Me.txtLocation = New System.Windows.Forms.TextBox
        Me.lblLocation = New System.Windows.Forms.Label
        Me.lblLocator = New System.Windows.Forms.Label
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.txtPHGWinlink = New System.Windows.Forms.TextBox
        Me.txtPHGNormal = New System.Windows.Forms.TextBox
        Me.lblWinlinkPHGValue = New System.Windows.Forms.Label
        Me.lblNormalPHGValue = New System.Windows.Forms.Label
        Me.Label28 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.lstGain = New System.Windows.Forms.ListBox
        Me.lstHeight = New System.Windows.Forms.ListBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.rbtDirection8 = New System.Windows.Forms.RadioButton
        Me.rbtDirection7 = New System.Windows.Forms.RadioButton
        Me.rbtDirection6 = New System.Windows.Forms.RadioButton
        Me.rbtDirection5 = New System.Windows.Forms.RadioButton
        Me.rbtDirection4 = New System.Windows.Forms.RadioButton
        Me.rbtDirection3 = New System.Windows.Forms.RadioButton
        Me.rbtDirection2 = New System.Windows.Forms.RadioButton
        Me.rbtDirection1 = New System.Windows.Forms.RadioButton
        Me.rbtDirection0 = New System.Windows.Forms.RadioButton
        Me.lstPower = New System.Windows.Forms.ListBox
        Me.lblTabStationInfoPHG = New System.Windows.Forms.Label
        Me.TabPage5 = New System.Windows.Forms.TabPage
        Me.lblEmailClient = New System.Windows.Forms.Label
        Me.cmbEmailClients = New System.Windows.Forms.ComboBox
        Me.lblTabEmailProgram = New System.Windows.Forms.Label
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.lblFolderRMSRelay = New System.Windows.Forms.Label
        Me.lblFolderRMSPacket = New System.Windows.Forms.Label
        Me.lblFolderAGWMonitor = New System.Windows.Forms.Label
        Me.lblFolderPaclink = New System.Windows.Forms.Label
        Me.lblFolderAGWDigi = New System.Windows.Forms.Label
        Me.lblFolderAGWPE = New System.Windows.Forms.Label
        Me.lblRMSRelay = New System.Windows.Forms.Label
        Me.lblRMSPacket = New System.Windows.Forms.Label
        Me.lblPaclink = New System.Windows.Forms.Label
        Me.lblAGWDigi = New System.Windows.Forms.Label
        Me.lblAGWMonitor = New System.Windows.Forms.Label
        Me.lblAGWPE = New System.Windows.Forms.Label
        Me.lblTabProgramLocations = New System.Windows.Forms.Label
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SaveSettingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.OptionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CheckEnvironmentToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.LanguageToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DutchToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.EnglishToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.OpenBackupFolderToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.OpenLogsFolderToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.UserManualPDFToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ProbleemoplossingsinformatieToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.StatusStrip = New System.Windows.Forms.StatusStrip
        Me.ToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel
        Me.ToolStripStatusLabel4 = New System.Windows.Forms.ToolStripStatusLabel
        Me.ToolStripStatusLabel3 = New System.Windows.Forms.ToolStripStatusLabel
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel
        Me.tmrChkUpdate = New System.Windows.Forms.Timer(Me.components)
        Me.ReleaseNotesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.grbUpdateConfig.SuspendLayout()
        Me.grbOperationalMOde.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.grbRMSRelay.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.grbSelectProfile.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        CType(Me.nudMaxStreams, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudMaxFrames, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudPacketLength, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grbPasswordCodes.SuspendLayout()
        Me.grbUserLocation.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.StatusStrip.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnSetStartupScript
        '
        Me.btnSetStartupScript.Location = New System.Drawing.Point(15, 187)
        Me.btnSetStartupScript.Name = "btnSetStartupScript"
        Me.btnSetStartupScript.Size = New System.Drawing.Size(183, 23)
        Me.btnSetStartupScript.TabIndex = 4
        Me.btnSetStartupScript.Text = "Set startup script"
        Me.btnSetStartupScript.UseVisualStyleBackColor = True
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Location = New System.Drawing.Point(0, 25)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(628, 397)
        Me.TabControl1.TabIndex = 5
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.grbUpdateConfig)
        Me.TabPage1.Controls.Add(Me.grbOperationalMOde)
        Me.TabPage1.Controls.Add(Me.lblTabGeneral)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(620, 371)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "General"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'grbUpdateConfig
        '
        Me.grbUpdateConfig.Controls.Add(Me.lblModifiedFilesList)
        Me.grbUpdateConfig.Controls.Add(Me.lblModifiedFilesHead)
        Me.grbUpdateConfig.Controls.Add(Me.btnStartPrograms)
        Me.grbUpdateConfig.Controls.Add(Me.btnStopPrograms)
        Me.grbUpdateConfig.Controls.Add(Me.btnSimulate)
        Me.grbUpdateConfig.Controls.Add(Me.btnShowLog)
        Me.grbUpdateConfig.Controls.Add(Me.btnUpdateConfig)
        Me.grbUpdateConfig.Location = New System.Drawing.Point(303, 41)
        Me.grbUpdateConfig.Name = "grbUpdateConfig"
        Me.grbUpdateConfig.Size = New System.Drawing.Size(306, 312)
        Me.grbUpdateConfig.TabIndex = 23
        Me.grbUpdateConfig.TabStop = False
        Me.grbUpdateConfig.Text = "Update config files"
        '
        'lblModifiedFilesList
        '
        Me.lblModifiedFilesList.AutoSize = True
        Me.lblModifiedFilesList.Location = New System.Drawing.Point(39, 38)
        Me.lblModifiedFilesList.Name = "lblModifiedFilesList"
        Me.lblModifiedFilesList.Size = New System.Drawing.Size(52, 13)
        Me.lblModifiedFilesList.TabIndex = 28
        Me.lblModifiedFilesList.Text = "list of files"
        '
        'lblModifiedFilesHead
        '
        Me.lblModifiedFilesHead.AutoSize = True
        Me.lblModifiedFilesHead.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblModifiedFilesHead.Location = New System.Drawing.Point(25, 25)
        Me.lblModifiedFilesHead.Name = "lblModifiedFilesHead"
        Me.lblModifiedFilesHead.Size = New System.Drawing.Size(149, 13)
        Me.lblModifiedFilesHead.TabIndex = 27
        Me.lblModifiedFilesHead.Text = "Files that will be updated"
        '
        'btnStartPrograms
        '
        Me.btnStartPrograms.Location = New System.Drawing.Point(18, 234)
        Me.btnStartPrograms.Name = "btnStartPrograms"
        Me.btnStartPrograms.Size = New System.Drawing.Size(104, 24)
        Me.btnStartPrograms.TabIndex = 26
        Me.btnStartPrograms.Text = "start programs"
        Me.btnStartPrograms.UseVisualStyleBackColor = True
        '
        'btnStopPrograms
        '
        Me.btnStopPrograms.Location = New System.Drawing.Point(18, 157)
        Me.btnStopPrograms.Name = "btnStopPrograms"
        Me.btnStopPrograms.Size = New System.Drawing.Size(104, 24)
        Me.btnStopPrograms.TabIndex = 25
        Me.btnStopPrograms.Text = "stop programs"
        Me.btnStopPrograms.UseVisualStyleBackColor = True
        '
        'btnSimulate
        '
        Me.btnSimulate.Location = New System.Drawing.Point(192, 187)
        Me.btnSimulate.Name = "btnSimulate"
        Me.btnSimulate.Size = New System.Drawing.Size(98, 41)
        Me.btnSimulate.TabIndex = 24
        Me.btnSimulate.Text = "Simulate"
        Me.btnSimulate.UseVisualStyleBackColor = True
        '
        'btnShowLog
        '
        Me.btnShowLog.Location = New System.Drawing.Point(92, 263)
        Me.btnShowLog.Name = "btnShowLog"
        Me.btnShowLog.Size = New System.Drawing.Size(120, 34)
        Me.btnShowLog.TabIndex = 21
        Me.btnShowLog.Text = "Show log"
        Me.btnShowLog.UseVisualStyleBackColor = True
        '
        'btnUpdateConfig
        '
        Me.btnUpdateConfig.Location = New System.Drawing.Point(18, 187)
        Me.btnUpdateConfig.Name = "btnUpdateConfig"
        Me.btnUpdateConfig.Size = New System.Drawing.Size(104, 41)
        Me.btnUpdateConfig.TabIndex = 18
        Me.btnUpdateConfig.Text = "Update selected config files"
        Me.btnUpdateConfig.UseVisualStyleBackColor = True
        '
        'grbOperationalMOde
        '
        Me.grbOperationalMOde.Controls.Add(Me.rdbModeRelayPaclink)
        Me.grbOperationalMOde.Controls.Add(Me.btnSetStartupScript)
        Me.grbOperationalMOde.Controls.Add(Me.rdbModePaclink)
        Me.grbOperationalMOde.Controls.Add(Me.rdbDisableStartup)
        Me.grbOperationalMOde.Controls.Add(Me.rdbPaclinkScheduler)
        Me.grbOperationalMOde.Controls.Add(Me.rdbModePacket)
        Me.grbOperationalMOde.Controls.Add(Me.rdbModePacketRelay)
        Me.grbOperationalMOde.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grbOperationalMOde.Location = New System.Drawing.Point(8, 41)
        Me.grbOperationalMOde.Name = "grbOperationalMOde"
        Me.grbOperationalMOde.Size = New System.Drawing.Size(276, 312)
        Me.grbOperationalMOde.TabIndex = 22
        Me.grbOperationalMOde.TabStop = False
        Me.grbOperationalMOde.Text = "Select Operational Mode"
        '
        'rdbModeRelayPaclink
        '
        Me.rdbModeRelayPaclink.AutoSize = True
        Me.rdbModeRelayPaclink.Location = New System.Drawing.Point(15, 116)
        Me.rdbModeRelayPaclink.Name = "rdbModeRelayPaclink"
        Me.rdbModeRelayPaclink.Size = New System.Drawing.Size(199, 17)
        Me.rdbModeRelayPaclink.TabIndex = 21
        Me.rdbModeRelayPaclink.TabStop = True
        Me.rdbModeRelayPaclink.Text = "RMS Packet + RMS Relay + Paclink"
        Me.rdbModeRelayPaclink.UseVisualStyleBackColor = True
        '
        'rdbModePaclink
        '
        Me.rdbModePaclink.AutoSize = True
        Me.rdbModePaclink.Location = New System.Drawing.Point(15, 25)
        Me.rdbModePaclink.Name = "rdbModePaclink"
        Me.rdbModePaclink.Size = New System.Drawing.Size(60, 17)
        Me.rdbModePaclink.TabIndex = 6
        Me.rdbModePaclink.TabStop = True
        Me.rdbModePaclink.Text = "Paclink"
        Me.rdbModePaclink.UseVisualStyleBackColor = True
        '
        'rdbDisableStartup
        '
        Me.rdbDisableStartup.AutoSize = True
        Me.rdbDisableStartup.Location = New System.Drawing.Point(15, 139)
        Me.rdbDisableStartup.Name = "rdbDisableStartup"
        Me.rdbDisableStartup.Size = New System.Drawing.Size(133, 17)
        Me.rdbDisableStartup.TabIndex = 20
        Me.rdbDisableStartup.TabStop = True
        Me.rdbDisableStartup.Text = "Disable Winlink startup"
        Me.rdbDisableStartup.UseVisualStyleBackColor = True
        '
        'rdbPaclinkScheduler
        '
        Me.rdbPaclinkScheduler.AutoSize = True
        Me.rdbPaclinkScheduler.Location = New System.Drawing.Point(15, 48)
        Me.rdbPaclinkScheduler.Name = "rdbPaclinkScheduler"
        Me.rdbPaclinkScheduler.Size = New System.Drawing.Size(217, 17)
        Me.rdbPaclinkScheduler.TabIndex = 7
        Me.rdbPaclinkScheduler.TabStop = True
        Me.rdbPaclinkScheduler.Text = "Paclink scheduled by CALLANIA Scheduler"
        Me.rdbPaclinkScheduler.UseVisualStyleBackColor = True
        '
        'rdbModePacket
        '
        Me.rdbModePacket.AutoSize = True
        Me.rdbModePacket.Location = New System.Drawing.Point(15, 71)
        Me.rdbModePacket.Name = "rdbModePacket"
        Me.rdbModePacket.Size = New System.Drawing.Size(86, 17)
        Me.rdbModePacket.TabIndex = 8
        Me.rdbModePacket.TabStop = True
        Me.rdbModePacket.Text = "RMS Packet"
        Me.rdbModePacket.UseVisualStyleBackColor = True
        '
        'rdbModePacketRelay
        '
        Me.rdbModePacketRelay.AutoSize = True
        Me.rdbModePacketRelay.Location = New System.Drawing.Point(15, 94)
        Me.rdbModePacketRelay.Name = "rdbModePacketRelay"
        Me.rdbModePacketRelay.Size = New System.Drawing.Size(152, 17)
        Me.rdbModePacketRelay.TabIndex = 9
        Me.rdbModePacketRelay.TabStop = True
        Me.rdbModePacketRelay.Text = "RMS Packet + RMS Relay"
        Me.rdbModePacketRelay.UseVisualStyleBackColor = True
        '
        'lblTabGeneral
        '
        Me.lblTabGeneral.BackColor = System.Drawing.Color.PaleGoldenrod
        Me.lblTabGeneral.Location = New System.Drawing.Point(0, 0)
        Me.lblTabGeneral.Name = "lblTabGeneral"
        Me.lblTabGeneral.Size = New System.Drawing.Size(617, 27)
        Me.lblTabGeneral.TabIndex = 5
        Me.lblTabGeneral.Text = "Kies hier de operationele mode van Winlink, en update de .INI files met gekozen C" & _
            "allsign. locator, etc. "
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.grbRMSRelay)
        Me.TabPage4.Controls.Add(Me.GroupBox8)
        Me.TabPage4.Controls.Add(Me.grbSelectProfile)
        Me.TabPage4.Controls.Add(Me.lblTabStationInfoWinlink)
        Me.TabPage4.Controls.Add(Me.GroupBox4)
        Me.TabPage4.Controls.Add(Me.grbPasswordCodes)
        Me.TabPage4.Controls.Add(Me.grbUserLocation)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(620, 371)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "Station Info (Winlink)"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'grbRMSRelay
        '
        Me.grbRMSRelay.Controls.Add(Me.rbtOpModeHoldForInternet)
        Me.grbRMSRelay.Controls.Add(Me.rbtOpModeRadioOnly)
        Me.grbRMSRelay.Controls.Add(Me.rbtOpModeNormal)
        Me.grbRMSRelay.Location = New System.Drawing.Point(321, 38)
        Me.grbRMSRelay.Name = "grbRMSRelay"
        Me.grbRMSRelay.Size = New System.Drawing.Size(295, 87)
        Me.grbRMSRelay.TabIndex = 23
        Me.grbRMSRelay.TabStop = False
        Me.grbRMSRelay.Text = "RMS Relay Operating Mode"
        '
        'rbtOpModeHoldForInternet
        '
        Me.rbtOpModeHoldForInternet.AutoSize = True
        Me.rbtOpModeHoldForInternet.Location = New System.Drawing.Point(10, 62)
        Me.rbtOpModeHoldForInternet.Name = "rbtOpModeHoldForInternet"
        Me.rbtOpModeHoldForInternet.Size = New System.Drawing.Size(101, 17)
        Me.rbtOpModeHoldForInternet.TabIndex = 12
        Me.rbtOpModeHoldForInternet.TabStop = True
        Me.rbtOpModeHoldForInternet.Text = "Hold for Internet"
        Me.rbtOpModeHoldForInternet.UseVisualStyleBackColor = True
        '
        'rbtOpModeRadioOnly
        '
        Me.rbtOpModeRadioOnly.AutoSize = True
        Me.rbtOpModeRadioOnly.Location = New System.Drawing.Point(10, 41)
        Me.rbtOpModeRadioOnly.Name = "rbtOpModeRadioOnly"
        Me.rbtOpModeRadioOnly.Size = New System.Drawing.Size(77, 17)
        Me.rbtOpModeRadioOnly.TabIndex = 11
        Me.rbtOpModeRadioOnly.TabStop = True
        Me.rbtOpModeRadioOnly.Text = "Radio Only"
        Me.rbtOpModeRadioOnly.UseVisualStyleBackColor = True
        '
        'rbtOpModeNormal
        '
        Me.rbtOpModeNormal.AutoSize = True
        Me.rbtOpModeNormal.Location = New System.Drawing.Point(10, 18)
        Me.rbtOpModeNormal.Name = "rbtOpModeNormal"
        Me.rbtOpModeNormal.Size = New System.Drawing.Size(58, 17)
        Me.rbtOpModeNormal.TabIndex = 10
        Me.rbtOpModeNormal.TabStop = True
        Me.rbtOpModeNormal.Text = "Normal"
        Me.rbtOpModeNormal.UseVisualStyleBackColor = True
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.lblTacticalAccountsList)
        Me.GroupBox8.Controls.Add(Me.lblTacticalAccountsHead)
        Me.GroupBox8.Location = New System.Drawing.Point(321, 276)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(296, 90)
        Me.GroupBox8.TabIndex = 22
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "Paclink Tactical Accounts"
        '
        'lblTacticalAccountsList
        '
        Me.lblTacticalAccountsList.AutoSize = True
        Me.lblTacticalAccountsList.Location = New System.Drawing.Point(32, 39)
        Me.lblTacticalAccountsList.Name = "lblTacticalAccountsList"
        Me.lblTacticalAccountsList.Size = New System.Drawing.Size(93, 13)
        Me.lblTacticalAccountsList.TabIndex = 1
        Me.lblTacticalAccountsList.Text = "Tactical Accounts"
        '
        'lblTacticalAccountsHead
        '
        Me.lblTacticalAccountsHead.AutoSize = True
        Me.lblTacticalAccountsHead.Location = New System.Drawing.Point(7, 26)
        Me.lblTacticalAccountsHead.Name = "lblTacticalAccountsHead"
        Me.lblTacticalAccountsHead.Size = New System.Drawing.Size(93, 13)
        Me.lblTacticalAccountsHead.TabIndex = 0
        Me.lblTacticalAccountsHead.Text = "Tactical Accounts"
        '
        'grbSelectProfile
        '
        Me.grbSelectProfile.Controls.Add(Me.btnReadCurrent)
        Me.grbSelectProfile.Controls.Add(Me.ComboBox1)
        Me.grbSelectProfile.Controls.Add(Me.btnDeleteProfile)
        Me.grbSelectProfile.Controls.Add(Me.lblProfile)
        Me.grbSelectProfile.Controls.Add(Me.btnNewProfile)
        Me.grbSelectProfile.Location = New System.Drawing.Point(8, 38)
        Me.grbSelectProfile.Name = "grbSelectProfile"
        Me.grbSelectProfile.Size = New System.Drawing.Size(308, 87)
        Me.grbSelectProfile.TabIndex = 21
        Me.grbSelectProfile.TabStop = False
        Me.grbSelectProfile.Text = "Selecteer Profiel"
        '
        'btnReadCurrent
        '
        Me.btnReadCurrent.Location = New System.Drawing.Point(15, 55)
        Me.btnReadCurrent.Name = "btnReadCurrent"
        Me.btnReadCurrent.Size = New System.Drawing.Size(90, 24)
        Me.btnReadCurrent.TabIndex = 2
        Me.btnReadCurrent.Text = "Read Current"
        Me.btnReadCurrent.UseVisualStyleBackColor = True
        '
        'ComboBox1
        '
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Location = New System.Drawing.Point(106, 21)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(119, 21)
        Me.ComboBox1.TabIndex = 1
        '
        'btnDeleteProfile
        '
        Me.btnDeleteProfile.Location = New System.Drawing.Point(235, 41)
        Me.btnDeleteProfile.Name = "btnDeleteProfile"
        Me.btnDeleteProfile.Size = New System.Drawing.Size(67, 20)
        Me.btnDeleteProfile.TabIndex = 4
        Me.btnDeleteProfile.Text = "Del"
        Me.btnDeleteProfile.UseVisualStyleBackColor = True
        '
        'lblProfile
        '
        Me.lblProfile.AutoSize = True
        Me.lblProfile.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProfile.Location = New System.Drawing.Point(13, 26)
        Me.lblProfile.Name = "lblProfile"
        Me.lblProfile.Size = New System.Drawing.Size(47, 13)
        Me.lblProfile.TabIndex = 17
        Me.lblProfile.Text = "Profiel:"
        '
        'btnNewProfile
        '
        Me.btnNewProfile.Location = New System.Drawing.Point(235, 14)
        Me.btnNewProfile.Name = "btnNewProfile"
        Me.btnNewProfile.Size = New System.Drawing.Size(67, 20)
        Me.btnNewProfile.TabIndex = 3
        Me.btnNewProfile.Text = "New"
        Me.btnNewProfile.UseVisualStyleBackColor = True
        '
        'lblTabStationInfoWinlink
        '
        Me.lblTabStationInfoWinlink.BackColor = System.Drawing.Color.PaleGoldenrod
        Me.lblTabStationInfoWinlink.Location = New System.Drawing.Point(-1, 0)
        Me.lblTabStationInfoWinlink.Name = "lblTabStationInfoWinlink"
        Me.lblTabStationInfoWinlink.Size = New System.Drawing.Size(618, 25)
        Me.lblTabStationInfoWinlink.TabIndex = 15
        Me.lblTabStationInfoWinlink.Text = "Vul hier de stationsgegevens in. Wilt U een nieuwe profiel maken? tik de nieuwe p" & _
            "rofielnaam in en druk vervolgens op 'New'"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.nudMaxStreams)
        Me.GroupBox4.Controls.Add(Me.nudMaxFrames)
        Me.GroupBox4.Controls.Add(Me.nudPacketLength)
        Me.GroupBox4.Controls.Add(Me.Label23)
        Me.GroupBox4.Controls.Add(Me.Label22)
        Me.GroupBox4.Controls.Add(Me.Label21)
        Me.GroupBox4.Location = New System.Drawing.Point(9, 276)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(307, 90)
        Me.GroupBox4.TabIndex = 14
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Packet Settings RMS Packet"
        '
        'nudMaxStreams
        '
        Me.nudMaxStreams.Location = New System.Drawing.Point(157, 66)
        Me.nudMaxStreams.Name = "nudMaxStreams"
        Me.nudMaxStreams.Size = New System.Drawing.Size(46, 20)
        Me.nudMaxStreams.TabIndex = 18
        '
        'nudMaxFrames
        '
        Me.nudMaxFrames.Location = New System.Drawing.Point(157, 42)
        Me.nudMaxFrames.Name = "nudMaxFrames"
        Me.nudMaxFrames.Size = New System.Drawing.Size(46, 20)
        Me.nudMaxFrames.TabIndex = 17
        '
        'nudPacketLength
        '
        Me.nudPacketLength.Location = New System.Drawing.Point(157, 19)
        Me.nudPacketLength.Name = "nudPacketLength"
        Me.nudPacketLength.Size = New System.Drawing.Size(46, 20)
        Me.nudPacketLength.TabIndex = 16
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(11, 70)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(83, 13)
        Me.Label23.TabIndex = 16
        Me.Label23.Text = "Max Streams:"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(12, 46)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(78, 13)
        Me.Label22.TabIndex = 14
        Me.Label22.Text = "Max Frames:"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(12, 20)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(94, 13)
        Me.Label21.TabIndex = 12
        Me.Label21.Text = "Packet Length:"
        '
        'grbPasswordCodes
        '
        Me.grbPasswordCodes.Controls.Add(Me.ckbShowPasswords)
        Me.grbPasswordCodes.Controls.Add(Me.txtRMSBaseCallsign)
        Me.grbPasswordCodes.Controls.Add(Me.Label10)
        Me.grbPasswordCodes.Controls.Add(Me.txtWinlinkPW)
        Me.grbPasswordCodes.Controls.Add(Me.Label20)
        Me.grbPasswordCodes.Controls.Add(Me.txtEmailPW)
        Me.grbPasswordCodes.Controls.Add(Me.Label19)
        Me.grbPasswordCodes.Location = New System.Drawing.Point(321, 131)
        Me.grbPasswordCodes.Name = "grbPasswordCodes"
        Me.grbPasswordCodes.Size = New System.Drawing.Size(295, 138)
        Me.grbPasswordCodes.TabIndex = 13
        Me.grbPasswordCodes.TabStop = False
        Me.grbPasswordCodes.Text = "Paswoorden / Codes"
        '
        'ckbShowPasswords
        '
        Me.ckbShowPasswords.AutoSize = True
        Me.ckbShowPasswords.Location = New System.Drawing.Point(158, 101)
        Me.ckbShowPasswords.Name = "ckbShowPasswords"
        Me.ckbShowPasswords.Size = New System.Drawing.Size(107, 17)
        Me.ckbShowPasswords.TabIndex = 17
        Me.ckbShowPasswords.Text = "Show Passwords"
        Me.ckbShowPasswords.UseVisualStyleBackColor = True
        '
        'txtRMSBaseCallsign
        '
        Me.txtRMSBaseCallsign.Location = New System.Drawing.Point(158, 13)
        Me.txtRMSBaseCallsign.Name = "txtRMSBaseCallsign"
        Me.txtRMSBaseCallsign.Size = New System.Drawing.Size(119, 20)
        Me.txtRMSBaseCallsign.TabIndex = 13
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(7, 16)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(118, 13)
        Me.Label10.TabIndex = 16
        Me.Label10.Text = "RMS Base Callsign:"
        '
        'txtWinlinkPW
        '
        Me.txtWinlinkPW.Location = New System.Drawing.Point(158, 45)
        Me.txtWinlinkPW.Name = "txtWinlinkPW"
        Me.txtWinlinkPW.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtWinlinkPW.Size = New System.Drawing.Size(119, 20)
        Me.txtWinlinkPW.TabIndex = 14
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(7, 48)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(110, 13)
        Me.Label20.TabIndex = 14
        Me.Label20.Text = "Winlink password:"
        '
        'txtEmailPW
        '
        Me.txtEmailPW.Location = New System.Drawing.Point(158, 74)
        Me.txtEmailPW.Name = "txtEmailPW"
        Me.txtEmailPW.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtEmailPW.Size = New System.Drawing.Size(119, 20)
        Me.txtEmailPW.TabIndex = 15
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(7, 77)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(152, 13)
        Me.Label19.TabIndex = 12
        Me.Label19.Text = "Email (Paclink) password:"
        '
        'grbUserLocation
        '
        Me.grbUserLocation.Controls.Add(Me.txtDARESteam)
        Me.grbUserLocation.Controls.Add(Me.lblCALLANIATeam)
        Me.grbUserLocation.Controls.Add(Me.txtExercise)
        Me.grbUserLocation.Controls.Add(Me.lblExercise)
        Me.grbUserLocation.Controls.Add(Me.txtCallsign)
        Me.grbUserLocation.Controls.Add(Me.lblCallsign)
        Me.grbUserLocation.Controls.Add(Me.txtLocator)
        Me.grbUserLocation.Controls.Add(Me.txtLocation)
        Me.grbUserLocation.Controls.Add(Me.lblLocation)
        Me.grbUserLocation.Controls.Add(Me.lblLocator)
        Me.grbUserLocation.Location = New System.Drawing.Point(8, 131)
        Me.grbUserLocation.Name = "grbUserLocation"
        Me.grbUserLocation.Size = New System.Drawing.Size(308, 138)
        Me.grbUserLocation.TabIndex = 12
        Me.grbUserLocation.TabStop = False
        Me.grbUserLocation.Text = "User/Locatie info"
        '
        'txtDARESteam
        '
        Me.txtDARESteam.Location = New System.Drawing.Point(128, 114)
        Me.txtDARESteam.Name = "txtDARESteam"
        Me.txtDARESteam.Size = New System.Drawing.Size(119, 20)
        Me.txtDARESteam.TabIndex = 9
        '
        'lblCALLANIATeam
        '
        Me.lblCALLANIATeam.AutoSize = True
        Me.lblCALLANIATeam.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCALLANIATeam.Location = New System.Drawing.Point(12, 121)
        Me.lblCALLANIATeam.Name = "lblCALLANIATeam"
        Me.lblCALLANIATeam.Size = New System.Drawing.Size(84, 13)
        Me.lblCALLANIATeam.TabIndex = 12
        Me.lblCALLANIATeam.Text = "CALLANIA team:"
        '
        'txtExercise
        '
        Me.txtExercise.Location = New System.Drawing.Point(128, 92)
        Me.txtExercise.Name = "txtExercise"
        Me.txtExercise.Size = New System.Drawing.Size(119, 20)
        Me.txtExercise.TabIndex = 8
        '
        'lblExercise
        '
        Me.lblExercise.AutoSize = True
        Me.lblExercise.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblExercise.Location = New System.Drawing.Point(12, 99)
        Me.lblExercise.Name = "lblExercise"
        Me.lblExercise.Size = New System.Drawing.Size(59, 13)
        Me.lblExercise.TabIndex = 10
        Me.lblExercise.Text = "Exercise:"
        '
        'txtCallsign
        '
        Me.txtCallsign.Location = New System.Drawing.Point(128, 14)
        Me.txtCallsign.Name = "txtCallsign"
        Me.txtCallsign.Size = New System.Drawing.Size(119, 20)
        Me.txtCallsign.TabIndex = 5
        '
        'lblCallsign
        '
        Me.lblCallsign.AutoSize = True
        Me.lblCallsign.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCallsign.Location = New System.Drawing.Point(12, 21)
        Me.lblCallsign.Name = "lblCallsign"
        Me.lblCallsign.Size = New System.Drawing.Size(55, 13)
        Me.lblCallsign.TabIndex = 4
        Me.lblCallsign.Text = "Callsign:"
        '
        'txtLocator
        '
        Me.txtLocator.Location = New System.Drawing.Point(128, 40)
        Me.txtLocator.Name = "txtLocator"
        Me.txtLocator.Size = New System.Drawing.Size(119, 20)
        Me.txtLocator.TabIndex = 6
        '
        'txtLocation
        '
        Me.txtLocation.Location = New System.Drawing.Point(128, 66)
        Me.txtLocation.Name = "txtLocation"
        Me.txtLocation.Size = New System.Drawing.Size(119, 20)
        Me.txtLocation.TabIndex = 7
        '
        'lblLocation
        '
        Me.lblLocation.AutoSize = True
        Me.lblLocation.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLocation.Location = New System.Drawing.Point(12, 73)
        Me.lblLocation.Name = "lblLocation"
        Me.lblLocation.Size = New System.Drawing.Size(92, 13)
        Me.lblLocation.TabIndex = 8
        Me.lblLocation.Text = "Location (city):"
        '
        'lblLocator
        '
        Me.lblLocator.AutoSize = True
        Me.lblLocator.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLocator.Location = New System.Drawing.Point(12, 47)
        Me.lblLocator.Name = "lblLocator"
        Me.lblLocator.Size = New System.Drawing.Size(85, 13)
        Me.lblLocator.TabIndex = 6
        Me.lblLocator.Text = "Locator (MH):"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.txtPHGWinlink)
        Me.TabPage2.Controls.Add(Me.txtPHGNormal)
        Me.TabPage2.Controls.Add(Me.lblWinlinkPHGValue)
        Me.TabPage2.Controls.Add(Me.lblNormalPHGValue)
        Me.TabPage2.Controls.Add(Me.Label28)
        Me.TabPage2.Controls.Add(Me.Label8)
        Me.TabPage2.Controls.Add(Me.Label7)
        Me.TabPage2.Controls.Add(Me.Label6)
        Me.TabPage2.Controls.Add(Me.Label5)
        Me.TabPage2.Controls.Add(Me.lstGain)
        Me.TabPage2.Controls.Add(Me.lstHeight)
        Me.TabPage2.Controls.Add(Me.GroupBox1)
        Me.TabPage2.Controls.Add(Me.lstPower)
        Me.TabPage2.Controls.Add(Me.lblTabStationInfoPHG)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(620, 371)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Station  Info (PHG)"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'txtPHGWinlink
        '
        Me.txtPHGWinlink.Location = New System.Drawing.Point(505, 122)
        Me.txtPHGWinlink.Multiline = True
        Me.txtPHGWinlink.Name = "txtPHGWinlink"
        Me.txtPHGWinlink.ReadOnly = True
        Me.txtPHGWinlink.Size = New System.Drawing.Size(109, 114)
        Me.txtPHGWinlink.TabIndex = 22
        '
        'txtPHGNormal
        '
        Me.txtPHGNormal.Location = New System.Drawing.Point(505, 84)
        Me.txtPHGNormal.Name = "txtPHGNormal"
        Me.txtPHGNormal.ReadOnly = True
        Me.txtPHGNormal.Size = New System.Drawing.Size(109, 20)
        Me.txtPHGNormal.TabIndex = 21
        '
        'lblWinlinkPHGValue
        '
        Me.lblWinlinkPHGValue.AutoSize = True
        Me.lblWinlinkPHGValue.Location = New System.Drawing.Point(502, 106)
        Me.lblWinlinkPHGValue.Name = "lblWinlinkPHGValue"
        Me.lblWinlinkPHGValue.Size = New System.Drawing.Size(102, 13)
        Me.lblWinlinkPHGValue.TabIndex = 20
        Me.lblWinlinkPHGValue.Text = "Winlink PHG values"
        '
        'lblNormalPHGValue
        '
        Me.lblNormalPHGValue.AutoSize = True
        Me.lblNormalPHGValue.Location = New System.Drawing.Point(502, 66)
        Me.lblNormalPHGValue.Name = "lblNormalPHGValue"
        Me.lblNormalPHGValue.Size = New System.Drawing.Size(95, 13)
        Me.lblNormalPHGValue.TabIndex = 19
        Me.lblNormalPHGValue.Text = "Normal PHG value"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.Location = New System.Drawing.Point(493, 34)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(79, 13)
        Me.Label28.TabIndex = 18
        Me.Label28.Text = "PHG Results"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(312, 34)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(75, 13)
        Me.Label8.TabIndex = 17
        Me.Label8.Text = "DIRECTION"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(245, 34)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(37, 13)
        Me.Label7.TabIndex = 16
        Me.Label7.Text = "GAIN"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(84, 34)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(54, 13)
        Me.Label6.TabIndex = 15
        Me.Label6.Text = "HEIGHT"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(6, 34)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(53, 13)
        Me.Label5.TabIndex = 14
        Me.Label5.Text = "POWER"
        '
        'lstGain
        '
        Me.lstGain.FormattingEnabled = True
        Me.lstGain.Items.AddRange(New Object() {"0 dB", "1 dB", "2 dB", "3 dB", "4 dB", "5 dB", "6 dB", "7 dB", "8 dB", "9 dB"})
        Me.lstGain.Location = New System.Drawing.Point(248, 50)
        Me.lstGain.Name = "lstGain"
        Me.lstGain.Size = New System.Drawing.Size(46, 186)
        Me.lstGain.TabIndex = 13
        '
        'lstHeight
        '
        Me.lstHeight.FormattingEnabled = True
        Me.lstHeight.Items.AddRange(New Object() {"10 feet 3,3 meters", "20 feet 6,7 meters", "40 feet 13,3 meters", "80 feet 26,7 meters", "160 feet 53,3 meters", "320 feet 106,7 meters", "640 feet 213,3 meters", "1280 feet 426,7 meters", "2560 feet 853,3 meters", "5120 feet 1706,7 meters", "10240 feet 3413,3 meters", "20480 feet 6826,7 meters", "40960 feet 13653,3 meters", "81920 feet 27306,7 meters"})
        Me.lstHeight.Location = New System.Drawing.Point(87, 50)
        Me.lstHeight.Name = "lstHeight"
        Me.lstHeight.Size = New System.Drawing.Size(139, 186)
        Me.lstHeight.TabIndex = 12
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.rbtDirection8)
        Me.GroupBox1.Controls.Add(Me.rbtDirection7)
        Me.GroupBox1.Controls.Add(Me.rbtDirection6)
        Me.GroupBox1.Controls.Add(Me.rbtDirection5)
        Me.GroupBox1.Controls.Add(Me.rbtDirection4)
        Me.GroupBox1.Controls.Add(Me.rbtDirection3)
        Me.GroupBox1.Controls.Add(Me.rbtDirection2)
        Me.GroupBox1.Controls.Add(Me.rbtDirection1)
        Me.GroupBox1.Controls.Add(Me.rbtDirection0)
        Me.GroupBox1.Location = New System.Drawing.Point(315, 50)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(185, 185)
        Me.GroupBox1.TabIndex = 11
        Me.GroupBox1.TabStop = False
        '
        'rbtDirection8
        '
        Me.rbtDirection8.AutoSize = True
        Me.rbtDirection8.Location = New System.Drawing.Point(77, 25)
        Me.rbtDirection8.Name = "rbtDirection8"
        Me.rbtDirection8.Size = New System.Drawing.Size(33, 17)
        Me.rbtDirection8.TabIndex = 8
        Me.rbtDirection8.TabStop = True
        Me.rbtDirection8.Text = "N"
        Me.rbtDirection8.UseVisualStyleBackColor = True
        '
        'rbtDirection7
        '
        Me.rbtDirection7.AutoSize = True
        Me.rbtDirection7.Location = New System.Drawing.Point(29, 44)
        Me.rbtDirection7.Name = "rbtDirection7"
        Me.rbtDirection7.Size = New System.Drawing.Size(44, 17)
        Me.rbtDirection7.TabIndex = 7
        Me.rbtDirection7.TabStop = True
        Me.rbtDirection7.Text = "NW"
        Me.rbtDirection7.UseVisualStyleBackColor = True
        '
        'rbtDirection6
        '
        Me.rbtDirection6.AutoSize = True
        Me.rbtDirection6.Location = New System.Drawing.Point(9, 77)
        Me.rbtDirection6.Name = "rbtDirection6"
        Me.rbtDirection6.Size = New System.Drawing.Size(36, 17)
        Me.rbtDirection6.TabIndex = 6
        Me.rbtDirection6.TabStop = True
        Me.rbtDirection6.Text = "W"
        Me.rbtDirection6.UseVisualStyleBackColor = True
        '
        'rbtDirection5
        '
        Me.rbtDirection5.AutoSize = True
        Me.rbtDirection5.Location = New System.Drawing.Point(29, 114)
        Me.rbtDirection5.Name = "rbtDirection5"
        Me.rbtDirection5.Size = New System.Drawing.Size(43, 17)
        Me.rbtDirection5.TabIndex = 5
        Me.rbtDirection5.TabStop = True
        Me.rbtDirection5.Text = "SW"
        Me.rbtDirection5.UseVisualStyleBackColor = True
        '
        'rbtDirection4
        '
        Me.rbtDirection4.AutoSize = True
        Me.rbtDirection4.Location = New System.Drawing.Point(77, 135)
        Me.rbtDirection4.Name = "rbtDirection4"
        Me.rbtDirection4.Size = New System.Drawing.Size(32, 17)
        Me.rbtDirection4.TabIndex = 4
        Me.rbtDirection4.TabStop = True
        Me.rbtDirection4.Text = "S"
        Me.rbtDirection4.UseVisualStyleBackColor = True
        '
        'rbtDirection3
        '
        Me.rbtDirection3.AutoSize = True
        Me.rbtDirection3.Location = New System.Drawing.Point(117, 114)
        Me.rbtDirection3.Name = "rbtDirection3"
        Me.rbtDirection3.Size = New System.Drawing.Size(39, 17)
        Me.rbtDirection3.TabIndex = 3
        Me.rbtDirection3.TabStop = True
        Me.rbtDirection3.Text = "SE"
        Me.rbtDirection3.UseVisualStyleBackColor = True
        '
        'rbtDirection2
        '
        Me.rbtDirection2.AutoSize = True
        Me.rbtDirection2.Location = New System.Drawing.Point(141, 77)
        Me.rbtDirection2.Name = "rbtDirection2"
        Me.rbtDirection2.Size = New System.Drawing.Size(32, 17)
        Me.rbtDirection2.TabIndex = 2
        Me.rbtDirection2.TabStop = True
        Me.rbtDirection2.Text = "E"
        Me.rbtDirection2.UseVisualStyleBackColor = True
        '
        'rbtDirection1
        '
        Me.rbtDirection1.AutoSize = True
        Me.rbtDirection1.Location = New System.Drawing.Point(117, 44)
        Me.rbtDirection1.Name = "rbtDirection1"
        Me.rbtDirection1.Size = New System.Drawing.Size(40, 17)
        Me.rbtDirection1.TabIndex = 1
        Me.rbtDirection1.TabStop = True
        Me.rbtDirection1.Text = "NE"
        Me.rbtDirection1.UseVisualStyleBackColor = True
        '
        'rbtDirection0
        '
        Me.rbtDirection0.AutoSize = True
        Me.rbtDirection0.Location = New System.Drawing.Point(77, 77)
        Me.rbtDirection0.Name = "rbtDirection0"
        Me.rbtDirection0.Size = New System.Drawing.Size(53, 17)
        Me.rbtDirection0.TabIndex = 0
        Me.rbtDirection0.TabStop = True
        Me.rbtDirection0.Text = "OMNI"
        Me.rbtDirection0.UseVisualStyleBackColor = True
        '
        'lstPower
        '
        Me.lstPower.FormattingEnabled = True
        Me.lstPower.Items.AddRange(New Object() {"0 Watt", "1 Watt", "4 Watts", "9 Watts", "16 Watts", "25 Watts", "36 Watts", "49 Watts", "64 Watts", "81 Watts"})
        Me.lstPower.Location = New System.Drawing.Point(8, 50)
        Me.lstPower.Name = "lstPower"
        Me.lstPower.Size = New System.Drawing.Size(62, 186)
        Me.lstPower.TabIndex = 1
        '
        'lblTabStationInfoPHG
        '
        Me.lblTabStationInfoPHG.BackColor = System.Drawing.Color.PaleGoldenrod
        Me.lblTabStationInfoPHG.Location = New System.Drawing.Point(3, 0)
        Me.lblTabStationInfoPHG.Name = "lblTabStationInfoPHG"
        Me.lblTabStationInfoPHG.Size = New System.Drawing.Size(615, 29)
        Me.lblTabStationInfoPHG.TabIndex = 0
        Me.lblTabStationInfoPHG.Text = "Kies hier de best passende antenne beschrijving."
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.lblEmailClient)
        Me.TabPage5.Controls.Add(Me.cmbEmailClients)
        Me.TabPage5.Controls.Add(Me.lblTabEmailProgram)
        Me.TabPage5.Location = New System.Drawing.Point(4, 22)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Size = New System.Drawing.Size(620, 371)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.Text = "Email-clients"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'lblEmailClient
        '
        Me.lblEmailClient.AutoSize = True
        Me.lblEmailClient.Location = New System.Drawing.Point(35, 131)
        Me.lblEmailClient.Name = "lblEmailClient"
        Me.lblEmailClient.Size = New System.Drawing.Size(112, 13)
        Me.lblEmailClient.TabIndex = 4
        Me.lblEmailClient.Text = "Kies  email programma"
        '
        'cmbEmailClients
        '
        Me.cmbEmailClients.FormattingEnabled = True
        Me.cmbEmailClients.Location = New System.Drawing.Point(170, 123)
        Me.cmbEmailClients.Name = "cmbEmailClients"
        Me.cmbEmailClients.Size = New System.Drawing.Size(253, 21)
        Me.cmbEmailClients.TabIndex = 3
        '
        'lblTabEmailProgram
        '
        Me.lblTabEmailProgram.BackColor = System.Drawing.Color.PaleGoldenrod
        Me.lblTabEmailProgram.Location = New System.Drawing.Point(3, 0)
        Me.lblTabEmailProgram.Name = "lblTabEmailProgram"
        Me.lblTabEmailProgram.Size = New System.Drawing.Size(615, 29)
        Me.lblTabEmailProgram.TabIndex = 1
        Me.lblTabEmailProgram.Text = "------"
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.lblFolderRMSRelay)
        Me.TabPage3.Controls.Add(Me.lblFolderRMSPacket)
        Me.TabPage3.Controls.Add(Me.lblFolderAGWMonitor)
        Me.TabPage3.Controls.Add(Me.lblFolderPaclink)
        Me.TabPage3.Controls.Add(Me.lblFolderAGWDigi)
        Me.TabPage3.Controls.Add(Me.lblFolderAGWPE)
        Me.TabPage3.Controls.Add(Me.lblRMSRelay)
        Me.TabPage3.Controls.Add(Me.lblRMSPacket)
        Me.TabPage3.Controls.Add(Me.lblPaclink)
        Me.TabPage3.Controls.Add(Me.lblAGWDigi)
        Me.TabPage3.Controls.Add(Me.lblAGWMonitor)
        Me.TabPage3.Controls.Add(Me.lblAGWPE)
        Me.TabPage3.Controls.Add(Me.lblTabProgramLocations)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(620, 371)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Program Locations"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'lblFolderRMSRelay
        '
        Me.lblFolderRMSRelay.AutoSize = True
        Me.lblFolderRMSRelay.Location = New System.Drawing.Point(142, 271)
        Me.lblFolderRMSRelay.Name = "lblFolderRMSRelay"
        Me.lblFolderRMSRelay.Size = New System.Drawing.Size(90, 13)
        Me.lblFolderRMSRelay.TabIndex = 31
        Me.lblFolderRMSRelay.Text = "Folder RMSRelay"
        '
        'lblFolderRMSPacket
        '
        Me.lblFolderRMSPacket.AutoSize = True
        Me.lblFolderRMSPacket.Location = New System.Drawing.Point(142, 238)
        Me.lblFolderRMSPacket.Name = "lblFolderRMSPacket"
        Me.lblFolderRMSPacket.Size = New System.Drawing.Size(97, 13)
        Me.lblFolderRMSPacket.TabIndex = 30
        Me.lblFolderRMSPacket.Text = "Folder RMSPacket"
        '
        'lblFolderAGWMonitor
        '
        Me.lblFolderAGWMonitor.AutoSize = True
        Me.lblFolderAGWMonitor.Location = New System.Drawing.Point(142, 125)
        Me.lblFolderAGWMonitor.Name = "lblFolderAGWMonitor"
        Me.lblFolderAGWMonitor.Size = New System.Drawing.Size(103, 13)
        Me.lblFolderAGWMonitor.TabIndex = 29
        Me.lblFolderAGWMonitor.Text = "Folder AGW Monitor"
        '
        'lblFolderPaclink
        '
        Me.lblFolderPaclink.AutoSize = True
        Me.lblFolderPaclink.Location = New System.Drawing.Point(142, 203)
        Me.lblFolderPaclink.Name = "lblFolderPaclink"
        Me.lblFolderPaclink.Size = New System.Drawing.Size(74, 13)
        Me.lblFolderPaclink.TabIndex = 28
        Me.lblFolderPaclink.Text = "Folder Paclink"
        '
        'lblFolderAGWDigi
        '
        Me.lblFolderAGWDigi.AutoSize = True
        Me.lblFolderAGWDigi.Location = New System.Drawing.Point(142, 163)
        Me.lblFolderAGWDigi.Name = "lblFolderAGWDigi"
        Me.lblFolderAGWDigi.Size = New System.Drawing.Size(86, 13)
        Me.lblFolderAGWDigi.TabIndex = 27
        Me.lblFolderAGWDigi.Text = "Folder AGW Digi"
        '
        'lblFolderAGWPE
        '
        Me.lblFolderAGWPE.AutoSize = True
        Me.lblFolderAGWPE.Location = New System.Drawing.Point(142, 88)
        Me.lblFolderAGWPE.Name = "lblFolderAGWPE"
        Me.lblFolderAGWPE.Size = New System.Drawing.Size(79, 13)
        Me.lblFolderAGWPE.TabIndex = 26
        Me.lblFolderAGWPE.Text = "Folder AGWPE"
        '
        'lblRMSRelay
        '
        Me.lblRMSRelay.AutoSize = True
        Me.lblRMSRelay.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRMSRelay.Location = New System.Drawing.Point(12, 271)
        Me.lblRMSRelay.Name = "lblRMSRelay"
        Me.lblRMSRelay.Size = New System.Drawing.Size(110, 13)
        Me.lblRMSRelay.TabIndex = 17
        Me.lblRMSRelay.Text = "RMS Relay folder:"
        '
        'lblRMSPacket
        '
        Me.lblRMSPacket.AutoSize = True
        Me.lblRMSPacket.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRMSPacket.Location = New System.Drawing.Point(12, 238)
        Me.lblRMSPacket.Name = "lblRMSPacket"
        Me.lblRMSPacket.Size = New System.Drawing.Size(118, 13)
        Me.lblRMSPacket.TabIndex = 14
        Me.lblRMSPacket.Text = "RMS Packet folder:"
        '
        'lblPaclink
        '
        Me.lblPaclink.AutoSize = True
        Me.lblPaclink.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPaclink.Location = New System.Drawing.Point(12, 203)
        Me.lblPaclink.Name = "lblPaclink"
        Me.lblPaclink.Size = New System.Drawing.Size(89, 13)
        Me.lblPaclink.TabIndex = 11
        Me.lblPaclink.Text = "Paclink folder:"
        '
        'lblAGWDigi
        '
        Me.lblAGWDigi.AutoSize = True
        Me.lblAGWDigi.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAGWDigi.Location = New System.Drawing.Point(12, 163)
        Me.lblAGWDigi.Name = "lblAGWDigi"
        Me.lblAGWDigi.Size = New System.Drawing.Size(102, 13)
        Me.lblAGWDigi.TabIndex = 8
        Me.lblAGWDigi.Text = "AGW Digi folder:"
        '
        'lblAGWMonitor
        '
        Me.lblAGWMonitor.AutoSize = True
        Me.lblAGWMonitor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAGWMonitor.Location = New System.Drawing.Point(12, 125)
        Me.lblAGWMonitor.Name = "lblAGWMonitor"
        Me.lblAGWMonitor.Size = New System.Drawing.Size(122, 13)
        Me.lblAGWMonitor.TabIndex = 5
        Me.lblAGWMonitor.Text = "AGW Monitor folder:"
        '
        'lblAGWPE
        '
        Me.lblAGWPE.AutoSize = True
        Me.lblAGWPE.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAGWPE.Location = New System.Drawing.Point(12, 88)
        Me.lblAGWPE.Name = "lblAGWPE"
        Me.lblAGWPE.Size = New System.Drawing.Size(92, 13)
        Me.lblAGWPE.TabIndex = 2
        Me.lblAGWPE.Text = "AGWPE folder:"
        '
        'lblTabProgramLocations
        '
        Me.lblTabProgramLocations.BackColor = System.Drawing.Color.PaleGoldenrod
        Me.lblTabProgramLocations.Location = New System.Drawing.Point(-3, 2)
        Me.lblTabProgramLocations.Name = "lblTabProgramLocations"
        Me.lblTabProgramLocations.Size = New System.Drawing.Size(623, 35)
        Me.lblTabProgramLocations.TabIndex = 0
        Me.lblTabProgramLocations.Text = "----"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.OptionsToolStripMenuItem, Me.HelpToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(632, 24)
        Me.MenuStrip1.TabIndex = 6
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SaveSettingsToolStripMenuItem, Me.ToolStripSeparator1, Me.ExitToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(35, 20)
        Me.FileToolStripMenuItem.Text = "File"
        '
        'SaveSettingsToolStripMenuItem
        '
        Me.SaveSettingsToolStripMenuItem.Name = "SaveSettingsToolStripMenuItem"
        Me.SaveSettingsToolStripMenuItem.Size = New System.Drawing.Size(151, 22)
        Me.SaveSettingsToolStripMenuItem.Text = "Save Settings"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(148, 6)
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(151, 22)
        Me.ExitToolStripMenuItem.Text = "Exit"
        '
        'OptionsToolStripMenuItem
        '
        Me.OptionsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CheckEnvironmentToolStripMenuItem, Me.LanguageToolStripMenuItem, Me.OpenBackupFolderToolStripMenuItem, Me.OpenLogsFolderToolStripMenuItem})
        Me.OptionsToolStripMenuItem.Name = "OptionsToolStripMenuItem"
        Me.OptionsToolStripMenuItem.Size = New System.Drawing.Size(56, 20)
        Me.OptionsToolStripMenuItem.Text = "Options"
        '
        'CheckEnvironmentToolStripMenuItem
        '
        Me.CheckEnvironmentToolStripMenuItem.Name = "CheckEnvironmentToolStripMenuItem"
        Me.CheckEnvironmentToolStripMenuItem.Size = New System.Drawing.Size(181, 22)
        Me.CheckEnvironmentToolStripMenuItem.Text = "Check Environment"
        '
        'LanguageToolStripMenuItem
        '
        Me.LanguageToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DutchToolStripMenuItem, Me.EnglishToolStripMenuItem})
        Me.LanguageToolStripMenuItem.Name = "LanguageToolStripMenuItem"
        Me.LanguageToolStripMenuItem.Size = New System.Drawing.Size(181, 22)
        Me.LanguageToolStripMenuItem.Text = "Language"
        '
        'DutchToolStripMenuItem
        '
        Me.DutchToolStripMenuItem.Name = "DutchToolStripMenuItem"
        Me.DutchToolStripMenuItem.Size = New System.Drawing.Size(118, 22)
        Me.DutchToolStripMenuItem.Text = "Dutch"
        '
        'EnglishToolStripMenuItem
        '
        Me.EnglishToolStripMenuItem.Name = "EnglishToolStripMenuItem"
        Me.EnglishToolStripMenuItem.Size = New System.Drawing.Size(118, 22)
        Me.EnglishToolStripMenuItem.Text = "English"
        '
        'OpenBackupFolderToolStripMenuItem
        '
        Me.OpenBackupFolderToolStripMenuItem.Name = "OpenBackupFolderToolStripMenuItem"
        Me.OpenBackupFolderToolStripMenuItem.Size = New System.Drawing.Size(181, 22)
        Me.OpenBackupFolderToolStripMenuItem.Text = "Open Backup Folder"
        '
        'OpenLogsFolderToolStripMenuItem
        '
        Me.OpenLogsFolderToolStripMenuItem.Name = "OpenLogsFolderToolStripMenuItem"
        Me.OpenLogsFolderToolStripMenuItem.Size = New System.Drawing.Size(181, 22)
        Me.OpenLogsFolderToolStripMenuItem.Text = "Open Logs Folder"
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AboutToolStripMenuItem, Me.ToolStripSeparator3, Me.UserManualPDFToolStripMenuItem, Me.ReleaseNotesToolStripMenuItem, Me.ToolStripSeparator2, Me.ProbleemoplossingsinformatieToolStripMenuItem})
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(40, 20)
        Me.HelpToolStripMenuItem.Text = "Help"
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(226, 22)
        Me.AboutToolStripMenuItem.Text = "About"
        '
        'UserManualPDFToolStripMenuItem
        '
        Me.UserManualPDFToolStripMenuItem.Name = "UserManualPDFToolStripMenuItem"
        Me.UserManualPDFToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F1
        Me.UserManualPDFToolStripMenuItem.Size = New System.Drawing.Size(226, 22)
        Me.UserManualPDFToolStripMenuItem.Text = "User Manual (PDF)"
        '
        'ProbleemoplossingsinformatieToolStripMenuItem
        '
        Me.ProbleemoplossingsinformatieToolStripMenuItem.Name = "ProbleemoplossingsinformatieToolStripMenuItem"
        Me.ProbleemoplossingsinformatieToolStripMenuItem.Size = New System.Drawing.Size(226, 22)
        Me.ProbleemoplossingsinformatieToolStripMenuItem.Text = "Probleemoplossingsinformatie"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'StatusStrip
        '
        Me.StatusStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel2, Me.ToolStripStatusLabel4, Me.ToolStripStatusLabel3, Me.ToolStripStatusLabel1})
        Me.StatusStrip.Location = New System.Drawing.Point(0, 425)
        Me.StatusStrip.Name = "StatusStrip"
        Me.StatusStrip.Size = New System.Drawing.Size(632, 22)
        Me.StatusStrip.SizingGrip = False
        Me.StatusStrip.TabIndex = 13
        Me.StatusStrip.Text = "StatusStrip2"
        '
        'ToolStripStatusLabel2
        '
        Me.ToolStripStatusLabel2.Name = "ToolStripStatusLabel2"
        Me.ToolStripStatusLabel2.Size = New System.Drawing.Size(111, 17)
        Me.ToolStripStatusLabel2.Text = "ToolStripStatusLabel2"
        '
        'ToolStripStatusLabel4
        '
        Me.ToolStripStatusLabel4.Name = "ToolStripStatusLabel4"
        Me.ToolStripStatusLabel4.Size = New System.Drawing.Size(111, 17)
        Me.ToolStripStatusLabel4.Text = "ToolStripStatusLabel4"
        '
        'ToolStripStatusLabel3
        '
        Me.ToolStripStatusLabel3.Name = "ToolStripStatusLabel3"
        Me.ToolStripStatusLabel3.Size = New System.Drawing.Size(111, 17)
        Me.ToolStripStatusLabel3.Text = "ToolStripStatusLabel3"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(284, 17)
        Me.ToolStripStatusLabel1.Spring = True
        Me.ToolStripStatusLabel1.Text = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ReleaseNotesToolStripMenuItem
        '
        Me.ReleaseNotesToolStripMenuItem.Name = "ReleaseNotesToolStripMenuItem"
        Me.ReleaseNotesToolStripMenuItem.Size = New System.Drawing.Size(226, 22)
        Me.ReleaseNotesToolStripMenuItem.Text = "Release Notes"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(223, 6)
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(223, 6)
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(632, 447)
        Me.Controls.Add(Me.StatusStrip)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximizeBox = False
        Me.Name = "frmMain"
        Me.Text = "frmMain"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.grbUpdateConfig.ResumeLayout(False)
        Me.grbUpdateConfig.PerformLayout()
        Me.grbOperationalMOde.ResumeLayout(False)
        Me.grbOperationalMOde.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.grbRMSRelay.ResumeLayout(False)
        Me.grbRMSRelay.PerformLayout()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.grbSelectProfile.ResumeLayout(False)
        Me.grbSelectProfile.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        CType(Me.nudMaxStreams, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudMaxFrames, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudPacketLength, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grbPasswordCodes.ResumeLayout(False)
        Me.grbPasswordCodes.PerformLayout()
        Me.grbUserLocation.ResumeLayout(False)
        Me.grbUserLocation.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TabPage5.ResumeLayout(False)
        Me.TabPage5.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.StatusStrip.ResumeLayout(False)
        Me.StatusStrip.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
