<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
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

    Friend WithEvents tmrClearToolstripText As System.Windows.Forms.Timer
    Friend WithEvents btnSetStartupScript As System.Windows.Forms.Button
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents lblTabGeneral As System.Windows.Forms.Label
    Friend WithEvents lblTabStationInfoPHG As System.Windows.Forms.Label
    Friend WithEvents lblTabProgramLocations As System.Windows.Forms.Label
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OptionsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents rdbModePacketRelay As System.Windows.Forms.RadioButton
    Friend WithEvents rdbModePacket As System.Windows.Forms.RadioButton
    Friend WithEvents rdbPaclinkScheduler As System.Windows.Forms.RadioButton
    Friend WithEvents rdbModePaclink As System.Windows.Forms.RadioButton
    Friend WithEvents lstPower As System.Windows.Forms.ListBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents lstHeight As System.Windows.Forms.ListBox
    Friend WithEvents rbtDirection0 As System.Windows.Forms.RadioButton
    Friend WithEvents lstGain As System.Windows.Forms.ListBox
    Friend WithEvents rbtDirection4 As System.Windows.Forms.RadioButton
    Friend WithEvents rbtDirection3 As System.Windows.Forms.RadioButton
    Friend WithEvents rbtDirection2 As System.Windows.Forms.RadioButton
    Friend WithEvents rbtDirection1 As System.Windows.Forms.RadioButton
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lblAGWPE As System.Windows.Forms.Label
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents lblRMSRelay As System.Windows.Forms.Label
    Friend WithEvents lblRMSPacket As System.Windows.Forms.Label
    Friend WithEvents lblPaclink As System.Windows.Forms.Label
    Friend WithEvents lblAGWDigi As System.Windows.Forms.Label
    Friend WithEvents lblAGWMonitor As System.Windows.Forms.Label
    Friend WithEvents txtCallsign As System.Windows.Forms.TextBox
    Friend WithEvents lblCallsign As System.Windows.Forms.Label
    Friend WithEvents grbPasswordCodes As System.Windows.Forms.GroupBox
    Friend WithEvents grbUserLocation As System.Windows.Forms.GroupBox
    Friend WithEvents txtLocator As System.Windows.Forms.TextBox
    Friend WithEvents txtLocation As System.Windows.Forms.TextBox
    Friend WithEvents lblLocation As System.Windows.Forms.Label
    Friend WithEvents lblLocator As System.Windows.Forms.Label
    Friend WithEvents txtWinlinkPW As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents txtEmailPW As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents lblTabStationInfoWinlink As System.Windows.Forms.Label
    Friend WithEvents nudPacketLength As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudMaxStreams As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudMaxFrames As System.Windows.Forms.NumericUpDown
    Friend WithEvents txtExercise As System.Windows.Forms.TextBox
    Friend WithEvents lblExercise As System.Windows.Forms.Label
    Friend WithEvents txtDARESteam As System.Windows.Forms.TextBox
    Friend WithEvents lblCALLANIATeam As System.Windows.Forms.Label
    Friend WithEvents btnUpdateConfig As System.Windows.Forms.Button
    Friend WithEvents lblNormalPHGValue As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents lblWinlinkPHGValue As System.Windows.Forms.Label
    Friend WithEvents txtPHGWinlink As System.Windows.Forms.TextBox
    Friend WithEvents txtPHGNormal As System.Windows.Forms.TextBox
    Friend WithEvents rbtDirection8 As System.Windows.Forms.RadioButton
    Friend WithEvents rbtDirection7 As System.Windows.Forms.RadioButton
    Friend WithEvents rbtDirection6 As System.Windows.Forms.RadioButton
    Friend WithEvents rbtDirection5 As System.Windows.Forms.RadioButton
    Friend WithEvents rdbDisableStartup As System.Windows.Forms.RadioButton
    Friend WithEvents btnShowLog As System.Windows.Forms.Button
    Friend WithEvents btnNewProfile As System.Windows.Forms.Button
    Friend WithEvents lblProfile As System.Windows.Forms.Label
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents btnDeleteProfile As System.Windows.Forms.Button
    Friend WithEvents SaveSettingsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents StatusStrip As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel3 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents btnReadCurrent As System.Windows.Forms.Button
    Friend WithEvents grbUpdateConfig As System.Windows.Forms.GroupBox
    Friend WithEvents grbOperationalMOde As System.Windows.Forms.GroupBox
    Friend WithEvents grbSelectProfile As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents txtRMSBaseCallsign As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents grbRMSRelay As System.Windows.Forms.GroupBox
    Friend WithEvents rbtOpModeHoldForInternet As System.Windows.Forms.RadioButton
    Friend WithEvents rbtOpModeRadioOnly As System.Windows.Forms.RadioButton
    Friend WithEvents rbtOpModeNormal As System.Windows.Forms.RadioButton
    Friend WithEvents btnSimulate As System.Windows.Forms.Button
    Friend WithEvents btnStopPrograms As System.Windows.Forms.Button
    Friend WithEvents btnStartPrograms As System.Windows.Forms.Button
    Friend WithEvents ToolStripStatusLabel4 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents UserManualPDFToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LanguageToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DutchToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EnglishToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CheckEnvironmentToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
    Friend WithEvents lblEmailClient As System.Windows.Forms.Label
    Friend WithEvents cmbEmailClients As System.Windows.Forms.ComboBox
    Friend WithEvents lblTabEmailProgram As System.Windows.Forms.Label
    Friend WithEvents lblModifiedFilesHead As System.Windows.Forms.Label
    Friend WithEvents lblTacticalAccountsHead As System.Windows.Forms.Label
    Friend WithEvents lblModifiedFilesList As System.Windows.Forms.Label
    Friend WithEvents lblTacticalAccountsList As System.Windows.Forms.Label
    Friend WithEvents lblFolderAGWPE As System.Windows.Forms.Label
    Friend WithEvents lblFolderRMSRelay As System.Windows.Forms.Label
    Friend WithEvents lblFolderRMSPacket As System.Windows.Forms.Label
    Friend WithEvents lblFolderAGWMonitor As System.Windows.Forms.Label
    Friend WithEvents lblFolderPaclink As System.Windows.Forms.Label
    Friend WithEvents lblFolderAGWDigi As System.Windows.Forms.Label
    Friend WithEvents ProbleemoplossingsinformatieToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ckbShowPasswords As System.Windows.Forms.CheckBox
    Friend WithEvents OpenBackupFolderToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tmrChkUpdate As System.Windows.Forms.Timer
    Friend WithEvents OpenLogsFolderToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents rdbModeRelayPaclink As System.Windows.Forms.RadioButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ReleaseNotesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
End Class
