' A settings window for the station setup. Its handlers copy each edited field straight into the
' shared Sitedata, Packetdata and PHGData structures as the user types or selects, so those
' structures always hold the on-screen values. IniWrite and IniWriteEmailClient then persist them
' on close, on Exit and from the Save menu. Profiles are kept as a comma-separated strConfigList
' with strConfigDefault as the active name, and selecting one reloads it through
' IniReadConfigSettings. Load fills the email client list, and cmbEmailClients keeps
' intEmailClient in step with it.
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' End stops the whole process as soon as this form is disposed, so any other open window, such
    ''' as AboutBox1, closes with it.
    ''' </summary>
    Private Sub Form1_Disposed(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Disposed
        End
    End Sub

    ''' <summary>
    ''' Saving here covers a normal window close; the Exit menu item saves on its own because End
    ''' does not raise FormClosed.
    ''' </summary>
    Private Sub frmMain_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
        IniWrite()
        IniWriteEmailClient()
    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' A fixed single border stops the user from resizing the form.
        Me.FormBorderStyle = FormBorderStyle.FixedSingle

        Me.Text = cThisApp.strTitle

        Dim int As Integer

        ' With no accounts the list label gets a single space rather than being left with its
        ' designer text.
        If TacticalAccounts.numAccounts > 0 Then
            Me.lblTacticalAccountsHead.Text = "Tactital Accounts (" &
             TacticalAccounts.numAccounts & ")"
            Me.lblTacticalAccountsList.Text = TacticalAccounts.strAccountList
        Else
            ' Only the "There are no" part goes through Language.Translate; the rest of the
            ' heading stays in English in both languages.
            Me.lblTacticalAccountsHead.Text = Language.Translate("There are no") + " Tactical Accounts"
            Me.lblTacticalAccountsList.Text = " "
        End If
        ' Only discovered clients are added, so a combo position equals an EmailClients index only
        ' while every earlier entry is also discovered.
        For int = 0 To UBound(EmailClients)
            If EmailClients(int).Discovered Then
                Me.cmbEmailClients.Items.Add(EmailClients(int).Name)
            End If
        Next
        ' intEmailClient is used directly as a combo position. A value of -1 clears the selection,
        ' and a value past the last added item throws. Setting it also raises
        ' cmbEmailClients_SelectedIndexChanged, which maps the name back to an index.
        cmbEmailClients.SelectedIndex = intEmailClient
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetStartupScript.Click
        CreateScript()
    End Sub

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        ' These saves are needed because End below ends the process without raising FormClosed.
        IniWrite()
        IniWriteEmailClient()
        End
    End Sub

    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        ' Show is non-modal, so the main form stays usable while the About box is open.
        AboutBox1.Show()
    End Sub

    Private Sub TabPage2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabPage2.Click

    End Sub

    Private Sub GroupBox1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox1.Enter

    End Sub

    Private Sub Label17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' CheckedChanged also fires when a button is cleared. setStartupMode therefore runs for the
    ''' mode being left as well as for the one chosen, because the handler never looks at Checked.
    ''' </summary>
    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdbModePaclink.CheckedChanged

        setStartupMode("Paclink")
    End Sub

    Private Sub RadioButton2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdbPaclinkScheduler.CheckedChanged

        setStartupMode("PaclinkScheduler")

    End Sub
    Private Sub RadioButton3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdbModePacket.CheckedChanged

        setStartupMode("RMSPacket")

    End Sub


    Private Sub RadioButton4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdbModePacketRelay.CheckedChanged

        setStartupMode("RMSRelay")

    End Sub

    Private Sub ToolStripStatusLabel1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Directions 0 to 8 are stored as plain numbers in PHGData. As with the other radio buttons,
    ''' clearing a button also calls calc_PHG with its own direction value.
    ''' </summary>
    Private Sub rbtDirection8_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtDirection8.CheckedChanged
        PHGData.Direction = 8
        calc_PHG()
    End Sub

    Private Sub rbtDirection1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtDirection1.CheckedChanged
        PHGData.Direction = 1
        calc_PHG()
    End Sub

    Private Sub rbtDirection2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtDirection2.CheckedChanged
        PHGData.Direction = 2
        calc_PHG()
    End Sub

    Private Sub rbtDirection3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtDirection3.CheckedChanged
        PHGData.Direction = 3
        calc_PHG()
    End Sub

    Private Sub rbtDirection4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtDirection4.CheckedChanged
        PHGData.Direction = 4
        calc_PHG()
    End Sub

    Private Sub rbtDirection5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtDirection5.CheckedChanged
        PHGData.Direction = 5
        calc_PHG()
    End Sub

    Private Sub rbtDirection6_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtDirection6.CheckedChanged
        PHGData.Direction = 6
        calc_PHG()
    End Sub

    Private Sub rbtDirection7_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtDirection7.CheckedChanged
        PHGData.Direction = 7
        calc_PHG()
    End Sub

    Private Sub rbtDirection0_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtDirection0.CheckedChanged
        PHGData.Direction = 0
        calc_PHG()
    End Sub

    Private Sub lstGain_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstGain.SelectedIndexChanged
        ' The gain, height and power lists are read by calc_PHG itself; only the direction is
        ' pushed into PHGData by these handlers.
        calc_PHG()

    End Sub

    Private Sub lstHeight_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstHeight.SelectedIndexChanged
        calc_PHG()
    End Sub

    Private Sub lstPower_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstPower.SelectedIndexChanged
        calc_PHG()
    End Sub

    ''' <summary>
    ''' Keyboard filter for a callsign: uppercase letters, digits and Backspace pass, and anything
    ''' else is swallowed by replacing it with vbNullChar. Only typed keys pass through here; pasted
    ''' text or text set in code does not.
    ''' </summary>
    Private Sub txtCallsign_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txtCallsign.KeyPress
        Select Case e.KeyChar()
            Case "A"c To "Z"c
                Exit Sub
            Case "a"c To "z"c
                ' Lowercase is converted in place, so typing "k" enters "K".
                e.KeyChar = UCase(e.KeyChar)
            Case "0"c To "9"c
                Exit Sub
            Case ChrW(Keys.Back)
                Exit Sub
            Case Else
                e.KeyChar = vbNullChar
                Exit Sub
        End Select

    End Sub

    Private Sub txtCallsign_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCallsign.TextChanged
        ' Sitedata is updated on every keystroke, so it always matches the box even before a save.
        Sitedata.Callsign = txtCallsign.Text
    End Sub

    ''' <summary>
    ''' Same character rules as the callsign box: letters are uppercased, and digits and Backspace
    ''' are kept.
    ''' </summary>
    Private Sub txtLocator_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txtLocator.KeyPress
        Select Case e.KeyChar()
            Case "A"c To "Z"c
                Exit Sub
            Case "a"c To "z"c
                e.KeyChar = UCase(e.KeyChar)
            Case "0"c To "9"c
                Exit Sub
            Case ChrW(Keys.Back)
                Exit Sub
            Case Else
                e.KeyChar = vbNullChar
                Exit Sub
        End Select

    End Sub

    Private Sub txtLocator_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLocator.TextChanged
        Sitedata.Locator = txtLocator.Text
    End Sub

    Private Sub txtLocation_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLocation.TextChanged
        Sitedata.Location = txtLocation.Text
    End Sub

    Private Sub txtExercise_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtExercise.TextChanged
        Sitedata.Exercise = txtExercise.Text
    End Sub

    Private Sub txtDARESteam_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDARESteam.TextChanged
        ' The team box feeds Sitedata.CALLANIATeam.
        Sitedata.CALLANIATeam = txtDARESteam.Text
    End Sub

    Private Sub chkUpdateRMSRelay_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub RadioButton5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdbDisableStartup.CheckedChanged
        ' Like the other startup buttons, this one also runs when it is cleared.
        setStartupMode("Disabled")
    End Sub

    Private Sub Label10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblAGWPE.Click

    End Sub


    Private Sub btnShowLog_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnShowLog.Click
        display_loggingfile()

    End Sub


    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Private Sub txtRMSkeycode_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' The password is copied into Sitedata exactly as typed and is written out with the rest by
    ''' IniWrite.
    ''' </summary>
    Private Sub txtEmailPW_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtEmailPW.TextChanged
        Sitedata.EmailPassword = txtEmailPW.Text
    End Sub

    Private Sub txtWinlinkPW_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtWinlinkPW.TextChanged
        Sitedata.WinlinkPassword = txtWinlinkPW.Text
    End Sub

    Private Sub SaveSettingsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveSettingsToolStripMenuItem.Click
        IniWrite()
        IniWriteEmailClient()
    End Sub

    ''' <summary>
    ''' Profile names also allow "-" and "_" but never a comma, which keeps names from breaking the
    ''' comma-separated strConfigList.
    ''' </summary>
    Private Sub ComboBox1_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles ComboBox1.KeyPress

        Select Case e.KeyChar()
            Case "A"c To "Z"c
                Exit Sub
            Case "a"c To "z"c
                e.KeyChar = UCase(e.KeyChar)
            Case "0"c To "9"c
                Exit Sub
            Case "-"c
                Exit Sub
            Case "_"c
                Exit Sub
            Case ChrW(Keys.Back)
                Exit Sub
            Case Else
                e.KeyChar = vbNullChar
                Exit Sub
        End Select
    End Sub


    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        ' The active name must be set before IniReadConfigSettings runs so that the selected
        ' profile is the one loaded.
        strConfigDefault = ComboBox1.Text
        Debug.Print("config gewijzigd in  : " + strConfigDefault)
        IniReadConfigSettings()
    End Sub


    Private Sub btnReadCurrent_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReadCurrent.Click
        ' The current settings are read first and then displayed, so the display reflects what was
        ' just read.
        ReadCurrentSettings()
        DisplayCurrentSettings()
    End Sub

    Private Sub ToolStripStatusLabel3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripStatusLabel3.Click

    End Sub

    Private Sub ToolStripStatusLabel3_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripStatusLabel3.TextChanged
        ' Each text change arms tmrClearToolstripText with 30000 ms, so a status message shows for
        ' about 30 seconds before the timer fires.
        tmrClearToolstripText.Interval = 30000
        tmrClearToolstripText.Enabled = True
    End Sub

    Private Sub Label24_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblTabStationInfoWinlink.Click

    End Sub

    Private Sub nudMaxFrames_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudMaxFrames.ValueChanged
        ' NumericUpDown.Value is a Decimal, so these assignments rely on implicit conversion to
        ' the field types.
        Packetdata.MaxFrames = nudMaxFrames.Value
    End Sub

    Private Sub nudPacketLength_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudPacketLength.ValueChanged
        Packetdata.PacketLength = nudPacketLength.Value
    End Sub

    Private Sub nudMaxStreams_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudMaxStreams.ValueChanged
        Packetdata.MaxStreams = nudMaxStreams.Value
    End Sub

    Private Sub txtRMSBaseCallsign_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txtRMSBaseCallsign.KeyPress
        Select Case e.KeyChar()
            Case "A"c To "Z"c
                Exit Sub
            Case "a"c To "z"c
                e.KeyChar = UCase(e.KeyChar)
            Case "0"c To "9"c
                Exit Sub
            Case ChrW(Keys.Back)
                Exit Sub
            Case Else
                e.KeyChar = vbNullChar
                Exit Sub
        End Select

    End Sub

    Private Sub txtRMSBaseCallsign_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtRMSBaseCallsign.TextChanged
        Sitedata.RMSBaseCallsign = txtRMSBaseCallsign.Text
    End Sub

    Private Sub rbtOpModeNormal_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtOpModeNormal.CheckedChanged
        ' Operating modes are coded 1 for normal, 2 for radio only and 3 for hold for internet.
        ' Clearing a button also runs its handler.
        Sitedata.intOperatingMode = 1

    End Sub

    Private Sub rbtOpModeRadioOnly_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtOpModeRadioOnly.CheckedChanged
        Sitedata.intOperatingMode = 2

    End Sub

    Private Sub rbtOpModeHoldForInternet_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtOpModeHoldForInternet.CheckedChanged
        Sitedata.intOperatingMode = 3

    End Sub

    Private Sub Form1_MenuStart(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MenuStart

    End Sub

    Private Sub btnSimulate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSimulate.Click
        ' The flag is set before WinlinkConfigFiles runs and is never cleared in this form, so it
        ' stays True for the rest of the session.
        blnSimulate = True

        WinlinkConfigFiles()

        ' The log button is enabled only after a simulation has produced output to show.
        btnShowLog.Enabled = True
    End Sub


    ''' <summary>
    ''' Starts a program directly with the given working directory. Because UseShellExecute is
    ''' False, FileName must be an executable, not a document.
    ''' </summary>
    Sub proc_start(ByVal strProgramName As String, ByVal strWorkDir As String)
        Dim serverProcess As New System.Diagnostics.Process

        Try
            serverProcess.StartInfo.UseShellExecute = False
            serverProcess.StartInfo.FileName = strProgramName
            serverProcess.StartInfo.CreateNoWindow = False
            serverProcess.StartInfo.WorkingDirectory = strWorkDir
            serverProcess.Start()
        Catch exc As Exception
            ' Failures only reach the console, so the caller gets no sign that the start failed.
            System.Console.WriteLine(exc.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Kills every running process with that name, which is given without the .exe extension. No
    ''' match means an empty array and nothing happens.
    ''' </summary>
    Sub proc_stop(ByVal strProcessName As String)
        Dim myprocs As System.Diagnostics.Process()

        myprocs = Process.GetProcessesByName(strProcessName)

        For Each myproc As Process In myprocs
            myproc.Kill()
        Next
    End Sub

    Private Sub UserManualPDFToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UserManualPDFToolStripMenuItem.Click

        ' The two manuals are expected beside the executable and named after the product, for
        ' example "<ProductName>_usermanual.pdf".
        Dim strProgramDoc As String = Application.StartupPath & "\" & Application.ProductName & "_GebruikerHandleiding.pdf"
        Dim strUserManual As String = Application.StartupPath & "\" & Application.ProductName & "_usermanual.pdf"
        Dim myException As Exception


        ' The checked language menu item decides which manual opens; Process.Start hands the PDF
        ' to its associated viewer.
        If DutchToolStripMenuItem.Checked Then
            Try
                Process.Start(strProgramDoc)
            Catch myException
                MsgBox("Gebruiker handleiding niet gevonden" & vbCrLf & myException.Message, MsgBoxStyle.Information, cThisApp.strTitle)
            End Try
        Else
            Try
                Process.Start(strUserManual)
            Catch myException
                MsgBox("User Manual not found" & vbCrLf & myException.Message, MsgBoxStyle.Information, cThisApp.strTitle)
            End Try
        End If
    End Sub

    Private Sub DutchToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DutchToolStripMenuItem.Click
        ' The two items are kept mutually exclusive by hand, and the user manual handler also
        ' reads their check states.
        Me.DutchToolStripMenuItem.Checked = True
        Me.EnglishToolStripMenuItem.Checked = False
        Language.SetLanguage()
    End Sub

    Private Sub EnglishToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EnglishToolStripMenuItem.Click
        Me.DutchToolStripMenuItem.Checked = False
        Me.EnglishToolStripMenuItem.Checked = True
        Language.SetLanguage()
    End Sub

    Private Sub btnDeleteProfile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeleteProfile.Click
        ' Deletes a profile by copying every remaining profile into a temporary ini file and then
        ' swapping that file in.
        Dim strOldIniFile As String
        Dim strIniFileTemp As String
        strOldIniFile = cThisApp.strIniFilePath
        strIniFileTemp = cThisApp.strIniFilePath & "_tmp"

        Debug.Print(ComboBox1.SelectedItem)
        ComboBox1.Items.Remove(ComboBox1.SelectedItem)

        If ComboBox1.Items.Count > 0 Then
            Dim int As Integer
            strConfigList = ""
            strConfigDefault = ComboBox1.Items.Item(0)
            ' For "A,B,C" with B deleted, the loop loads A from the old file and writes it to the
            ' temp file, then does the same for C. strConfigList grows to "A" and then "A,C", and
            ' strConfigDefault ends as the last name, C.
            For int = 0 To ComboBox1.Items.Count - 1
                If Not strConfigList = "" Then
                    strConfigList = strConfigList & "," & ComboBox1.Items.Item(int).ToString
                Else
                    strConfigList = ComboBox1.Items.Item(int)
                End If
                strConfigDefault = ComboBox1.Items.Item(int)
                ' The path is switched back and forth so that each profile is read from the old
                ' file but written to the temp file.
                cThisApp.strIniFilePath = strOldIniFile
                IniReadConfigSettings()
                cThisApp.strIniFilePath = strIniFileTemp
                IniWrite()
            Next

            ' The old file is removed before the move because MoveFile does not overwrite an
            ' existing file by default.
            My.Computer.FileSystem.DeleteFile(strOldIniFile)
            My.Computer.FileSystem.MoveFile(strIniFileTemp, strOldIniFile)
            cThisApp.strIniFilePath = strOldIniFile
            IniReadConfig()
        Else
            ' When the last profile is removed the ini file is not rewritten; only the button is
            ' disabled.
            btnDeleteProfile.Enabled = False
        End If

    End Sub

    Private Sub btnNewProfile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNewProfile.Click

        Debug.Print(ComboBox1.Text)
        Dim strSearchIn, strSearchFor As String
        ' Wrapping both strings in commas forces a whole-name match. With a list of "A,BC", the
        ' search ",B," is not found, so "B" is accepted. CompareMethod.Text makes the check
        ' case-insensitive.
        strSearchIn = "," & strConfigList & ","
        strSearchFor = "," & ComboBox1.Text & ","
        If InStr(strSearchIn, strSearchFor, CompareMethod.Text) = 0 Then
            ComboBox1.Items.Add(ComboBox1.Text)
            strConfigDefault = ComboBox1.Text
            strConfigList = strConfigList & "," & ComboBox1.Text
            ' IniWrite saves the new profile with the current on-screen settings, since
            ' strConfigDefault already names it.
            IniWrite()
            btnDeleteProfile.Enabled = True
        Else
            MsgBox("Deze confignaam bestaat al", vbOKOnly, cThisApp.strTitle & " fout in configuratie naam")
        End If

    End Sub

    Private Sub CheckEnvironmentToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckEnvironmentToolStripMenuItem.Click
        CheckAll()
    End Sub

    ''' <summary>
    ''' Index 4 is the fifth tab, Program locations (TabPage3), which holds the folder labels. Folder
    ''' checks run only when it is selected, so reordering the tabs changes which tab triggers them.
    ''' </summary>
    Private Sub TabControl1_Selected(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TabControlEventArgs) Handles TabControl1.Selected
        Debug.Print("TabPageIndex " & e.TabPageIndex)
        If e.TabPageIndex = 4 Then
            CheckFolders()
        End If
    End Sub

    Private Sub ProbleemoplossingsinformatieToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ProbleemoplossingsinformatieToolStripMenuItem.Click
        Dim strInformationText As String

        ' Gathers the operating system, program path, data path and ini path into one message box
        ' for troubleshooting.
        strInformationText = "Operating System = " & GetOSName() & ", Version " & GetOSVersion()
        strInformationText = strInformationText & vbCrLf & "Program Path = " & Application.StartupPath
        strInformationText = strInformationText & vbCrLf & "App Data Path = " & cThisApp.strAppDataPath
        strInformationText = strInformationText & vbCrLf & "Configuration file = " & cThisApp.strIniFilePath
        MsgBox(strInformationText, MsgBoxStyle.MsgBoxSetForeground, cThisApp.strTitle & " " & "Probleemoplossingsinformatie")

    End Sub

    ''' <summary>
    ''' Maps the selected display name back to its index in EmailClients, which may differ from the
    ''' combo position. The first matching name wins, and if nothing matches intEmailClient keeps
    ''' its old value.
    ''' </summary>
    Private Sub cmbEmailClients_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbEmailClients.SelectedIndexChanged

        Dim int As Integer
        Dim value As String
        value = Me.cmbEmailClients.SelectedItem
        For int = 0 To UBound(EmailClients)
            If EmailClients(int).Name = value Then
                intEmailClient = int
                Exit Sub
            End If
        Next
    End Sub

End Class
