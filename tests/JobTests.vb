''' <summary>
''' Drives the main window through its handlers and checks what they change: shared program state,
''' the generated startup script, the written configuration files, the logs and spawned processes.
''' Each test first calls Install, which copies a fresh install folder, resets the settings INI and
''' runs init_app. The main window is one shared default instance, so each test sets every control
''' it relies on. Handlers are invoked by name through Raise, and radio buttons through Choose.
''' </summary>
Public Class JobTests
    <Fact>
    Public Sub OperationalModeButtonsSetTheMode()
        Install()
        ' Each button maps to the StartupMode string it should store. The status label shows the
        ' same string after "Mode : ", so one table checks three effects per button.
        Dim buttons As New Dictionary(Of RadioButton, String) From {{MainWindow().rdbModePacket, "RMSPacket"}, {MainWindow().rdbPaclinkScheduler, "PaclinkScheduler"},
            {MainWindow().rdbModePacketRelay, "RMSRelay"}, {MainWindow().rdbModeRelayPaclink, "RMSRelayPaclink"}, {MainWindow().rdbDisableStartup, "Disabled"}, {MainWindow().rdbModePaclink, "Paclink"}}
        For Each kv As KeyValuePair(Of RadioButton, String) In buttons
            Choose(kv.Key)
            Assert.Equal(kv.Value, Sitedata.StartupMode)
            Assert.Equal("Mode : " & kv.Value, MainWindow().ToolStripStatusLabel4.Text)
            ' The group is expected enabled for every mode except Disabled; for example "Paclink"
            ' <> "Disabled" gives True.
            Assert.Equal(kv.Value <> "Disabled", MainWindow().grbUpdateConfig.Enabled)
        Next
    End Sub

    <Fact>
    Public Sub StartupScriptRunsTheProgramsOfTheMode()
        Dim strRoot As String = Install()
        Dim strScript As String = strRoot & "/Startup/Start_Winlink.vbs"
        ' Both Paclink lists below end with the email client's executable, so the client index is
        ' fixed before any script is generated.
        intEmailClient = 2
        ' These are the expected Run targets per mode, in script order. Assert.Equal on arrays
        ' also compares order, so the script must start the programs in exactly this sequence.
        Dim runs As New Dictionary(Of String, String()) From {
            {"Paclink", {"AGW Packet Engine.exe", "paclink.exe", "agwdigipeater.exe", "AGWMonitor.exe", "thunderbird.exe"}},
            {"PaclinkScheduler", {"AGW Packet Engine.exe", "paclink.exe", "agwdigipeater.exe", "AGWMonitor.exe", "daresdigi.exe", "thunderbird.exe"}},
            {"RMSPacket", {"AGW Packet Engine.exe", "AGWMonitor.exe", "agwdigipeater.exe", "RMS Packet.exe"}},
            {"RMSRelay", {"AGW Packet Engine.exe", "AGWMonitor.exe", "agwdigipeater.exe", "RMS Packet.exe", "RMS Relay.exe"}},
            {"RMSRelayPaclink", {"AGW Packet Engine.exe", "AGWMonitor.exe", "agwdigipeater.exe", "RMS Packet.exe", "RMS Relay.exe", "paclink.exe"}}}
        For Each kv As KeyValuePair(Of String, String()) In runs
            setStartupMode(kv.Key)
            ' Button4_Click regenerates the startup script for the mode just set. The file is read
            ' again after each call, so each pass checks only its own output.
            Raise(MainWindow(), "Button4_Click")
            ' Keeps only lines that begin with two spaces, Run and a quote, and takes the text
            ' between the first two quotes. For example, '  Run "paclink.exe", "", "dir"' yields
            ' paclink.exe.
            Dim strRuns() As String = File.ReadAllLines(strScript).Where(Function(l) l.StartsWith("  Run """)).Select(Function(l) l.Split(""""c)(1)).ToArray()
            Assert.Equal(kv.Value, strRuns)
        Next
        ' Checks the full form of one Run line: the program, an empty argument, then the install
        ' root plus \agwpe\ as the working folder.
        Assert.Contains("  Run ""AGW Packet Engine.exe"", """", """ & strRoot & "\agwpe\""", File.ReadAllText(strScript))
        setStartupMode("Disabled")
        Raise(MainWindow(), "Button4_Click")
        ' In Disabled mode the script shrinks to four lines, and the fourth is only a comment, so
        ' no program is started.
        Assert.Equal(4, File.ReadAllLines(strScript).Length)
        Assert.Equal("' Mode is Disabled, Winlink software is not started", File.ReadAllLines(strScript)(3))
    End Sub

    <Fact>
    Public Sub SimulateLogsTheDifferencesWithPasswordsMasked()
        Dim strRoot As String = Install()
        MainWindow().txtCallsign.Text = "PA2SIM"
        MainWindow().txtEmailPW.Text = "mailsecret"
        ' The radio-only button gives an operating mode that differs from the installed relay
        ' file, which the log reports as "check OperatingMode to 2".
        Choose(MainWindow().rbtOpModeRadioOnly)
        Dim strRelayIni As String = File.ReadAllText(strRoot & "/RMS Relay/RMS Relay.ini")
        ' Simulate only compares and logs. The relay INI being identical afterwards shows that
        ' nothing is written in this mode.
        Raise(MainWindow(), "btnSimulate_Click")
        Assert.Equal(strRelayIni, File.ReadAllText(strRoot & "/RMS Relay/RMS Relay.ini"))
        ' The log of this run is taken to be the last DWC_Config file name in sort order.
        Dim strLog As String = NewestLog("DWC_Config")
        ' Each of the six program INI files must appear in the log after a backslash, that is, by
        ' path.
        For Each strFile As String In {"agwpe.ini", "paclink.ini", "RMS Packet.ini", "agwdigi.ini", "RMS Relay.ini", "popalert.ini"}
            Assert.Contains("Begin check ", strLog)
            Assert.Contains("\" & strFile, strLog)
        Next
        ' Each difference is logged as a "check ... to new" line followed by "*** not equal: old".
        ' Here MYCALL is the value the installed files hold.
        Assert.Contains("  check Site Callsign to PA2SIM" & vbCrLf & "  *** not equal: MYCALL", strLog)
        ' For the password key, both the new and the old value appear as ********, so the typed
        ' password never reaches the log.
        Assert.Contains("  check EMail Password to ********" & vbCrLf & "  *** not equal: ********", strLog)
        Assert.Contains("  check OperatingMode to 2" & vbCrLf & "  *** not equal: ", strLog)
        Assert.DoesNotContain("mailsecret", strLog)
        Assert.DoesNotContain("1234567890", strLog)
        Assert.True(MainWindow().btnShowLog.Enabled)
        ' strLoggingFile must name the newest DWC_Config log. Backslashes are turned into slashes
        ' on both sides, so the comparison holds whichever separator the paths were built with.
        Assert.Equal(strLoggingFile.Replace("\", "/"), Directory.GetFiles(cThisApp.strLogFolder.Replace("\", "/"), "DWC_Config_*.txt").Max())
    End Sub

    <Fact>
    Public Sub UpdateWritesEveryFileAndASecondSimulateFindsNoDifference()
        Dim strRoot As String = Install()
        MainWindow().txtCallsign.Text = "PA3UPD"
        MainWindow().txtLocator.Text = "JO11AA"
        ' Direction 2 and scheduler mode feed the beacon text and the scheduler files checked
        ' below.
        Choose(MainWindow().rbtDirection2)
        Choose(MainWindow().rdbPaclinkScheduler)
        ' Stopping the programs enables btnUpdateConfig. The update itself then runs directly
        ' through WinlinkConfigFiles with simulation off.
        Raise(MainWindow(), "btnStopPrograms_Click")
        Assert.True(MainWindow().btnUpdateConfig.Enabled)
        blnSimulate = False
        WinlinkConfigFiles()
        ' One DWC_ backup per written file lands in the per-test backup folder that Install set,
        ' so exactly six are expected.
        Assert.Equal(6, Directory.GetFiles(cThisApp.strBackupFolder.Replace("\", "/"), "DWC_*").Length)
        Assert.Equal("PA3UPD", New IniFile(strRoot & "/paclink/bin/paclink.ini").GetString("Properties", "Site Callsign", ""))
        Assert.Equal("False", New IniFile(strRoot & "/RMS Packet/RMS Packet.ini").GetString("Site Properties", "Use RMS Relay", ""))
        Assert.Equal("JO11AA", New IniFile(strRoot & "/RMS Packet/RMS Packet.ini").GetString("Site Properties", "Default Grid Square", ""))
        ' The digipeater call is the callsign with suffix -12, followed by a second name after a
        ' comma.
        Assert.Equal("PA3UPD-12,CALLANIA", New IniFile(strRoot & "/agwdigi/agwdigi.ini").GetString("PACKET", "MYCALL", ""))
        ' The beacon's first line combines the bracketed locator, the PHG text of the current PHG
        ' tab values, the -12 call and the colocation note.
        Assert.Equal("[JO11AA] PHG0002 digipeater PA3UPD-12 colocated with Paclink", File.ReadAllLines(strRoot & "/agwdigi/BEACON.TXT")(0))
        Assert.Equal("PA3UPD", New IniFile(strRoot & "/RMS Relay/RMS Relay.ini").GetString("Properties", "Site Callsign", ""))
        Assert.Equal("PA3UPD", New IniFile(strRoot & "/PopAlert/popalert.ini").GetString("POP3", "Username", ""))
        ' Besides the files, the monitor's callsign is also written to the current user's
        ' registry.
        Assert.Equal("PA3UPD", My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\AGWMonitor\AGWMonitor\SETTINGS", "MYCALL", ""))
        Assert.True(File.Exists(strRoot & "/callania/callania_paclinkscheduler/dummyload.vbs"))
        Assert.StartsWith("C:\windows\system32\notepad.exe", File.ReadAllText(strRoot & "/callania/callania_paclinkscheduler/daresdigi.ini"))
        ' A simulate right after a real update must find every value already in place, so the log
        ' holds no "not equal" line. This ties the update and simulate paths to the same keys and
        ' values.
        Raise(MainWindow(), "btnSimulate_Click")
        Assert.DoesNotContain("not equal", NewestLog("DWC_Config"))
    End Sub

    <Fact>
    Public Sub StopProgramsKillsTheProgramsByName()
        Install()
        ' AGWMonitor runs in every mode, daresdigi in the scheduler mode.
        Dim procs As New List(Of Process)
        ' Each program is a copy of /bin/sleep renamed to a name the stop handler looks for, so
        ' the kill can only match by process name. This needs a Unix-like host.
        For Each strName As String In {"AGWMonitor", "daresdigi"}
            Dim strProgram As String = Path.Combine(Path.GetTempPath(), strName)
            File.Copy("/bin/sleep", strProgram, True)
            procs.Add(Process.Start(New ProcessStartInfo(strProgram, "60") With {.UseShellExecute = False}))
        Next
        ' Gives both processes time to start before the handler looks them up by name.
        Threading.Thread.Sleep(300)
        Raise(MainWindow(), "btnStopPrograms_Click")
        For Each proc As Process In procs
            ' Each copy must exit within five seconds, well before its own 60-second sleep would
            ' end.
            Assert.True(proc.WaitForExit(5000))
        Next
        Assert.True(blnProgramsStopped)
    End Sub

    <Fact>
    Public Sub PhgTabGivesThePhgTextAndTheWinlinkValues()
        Install()
        ' Index 5, 1 and 3 of the power, height and gain lists and direction button 2 become the
        ' four digits of PHG5132. The Winlink text shows the same choices as values, with the
        ' direction as 090.
        MainWindow().lstPower.SelectedIndex = 5
        MainWindow().lstHeight.SelectedIndex = 1
        MainWindow().lstGain.SelectedIndex = 3
        Choose(MainWindow().rbtDirection2)
        Assert.Equal("PHG5132", MainWindow().txtPHGNormal.Text)
        Assert.Equal("Power = 25" & vbCrLf & "Height = 20" & vbCrLf & "Gain = 3" & vbCrLf & "Direction = 090", MainWindow().txtPHGWinlink.Text)
    End Sub

    <Fact>
    Public Sub KeyFiltersAndShowPasswords()
        Install()
        ' The four key handlers share one filter: lowercase letters are raised to uppercase,
        ' letters and digits pass, and other characters become the null char, which cancels the
        ' key.
        For Each strHandler As String In {"txtCallsign_KeyPress", "txtLocator_KeyPress", "txtRMSBaseCallsign_KeyPress", "ComboBox1_KeyPress"}
            For Each pair As String() In {({"a", "A"}), ({"Z", "Z"}), ({"7", "7"}), ({"!", vbNullChar}), ({" ", vbNullChar})}
                Dim e As New KeyPressEventArgs(CChar(pair(0)))
                Raise(MainWindow(), strHandler, e)
                Assert.Equal(CChar(pair(1)), e.KeyChar)
            Next
            ' The dash is the one case where the handlers differ: only the profile combo box keeps
            ' it.
            Dim dash As New KeyPressEventArgs("-"c)
            Raise(MainWindow(), strHandler, dash)
            Assert.Equal(If(strHandler = "ComboBox1_KeyPress", "-"c, CChar(vbNullChar)), dash.KeyChar)
        Next
        ' Checking the box clears the password char of both password boxes; unchecking it restores
        ' "*".
        MainWindow().ckbShowPasswords.Checked = True
        Assert.Equal(CChar(vbNullChar), MainWindow().txtEmailPW.PasswordChar)
        Assert.Equal(CChar(vbNullChar), MainWindow().txtWinlinkPW.PasswordChar)
        MainWindow().ckbShowPasswords.Checked = False
        Assert.Equal("*"c, MainWindow().txtWinlinkPW.PasswordChar)
    End Sub

    <Fact>
    Public Sub LanguageMenuRelabelsTheWindow()
        Install()
        ' Switching language relabels the controls and also resets module message strings such as
        ' strMessageFirstStopAllPrograms.
        Raise(MainWindow(), "EnglishToolStripMenuItem_Click")
        Assert.Equal("Program locations", MainWindow().TabControl1.TabPages(4).Text)
        Assert.Equal("Show Passwords", MainWindow().ckbShowPasswords.Text)
        Assert.StartsWith("Attention", strMessageFirstStopAllPrograms)
        ' Translate returns a known key in the chosen language; in English, FAIL maps to itself.
        Assert.Equal("FAIL", Language.Translate("FAIL"))
        Raise(MainWindow(), "DutchToolStripMenuItem_Click")
        Assert.Equal("Programma lokaties", MainWindow().TabControl1.TabPages(4).Text)
        Assert.Equal("Toon wachtwoorden", MainWindow().ckbShowPasswords.Text)
        Assert.Equal("FOUT", Language.Translate("FAIL"))
        ' In Dutch, a key with no translation comes back with an asterisk appended.
        Assert.Equal("unknown*", Language.Translate("unknown"))
    End Sub

    <Fact>
    Public Sub StatusTextClearsAfterThirtySeconds()
        Install()
        ' Setting the label text starts the 30-second clearing timer without any handler being
        ' called.
        MainWindow().ToolStripStatusLabel3.Text = "Checked config files"
        Assert.True(MainWindow().tmrClearToolstripText.Enabled)
        Assert.Equal(30000, MainWindow().tmrClearToolstripText.Interval)
        ' The tick is raised directly instead of waiting. It empties the label and stops the
        ' timer.
        Raise(MainWindow(), "tmrClearToolstripText_Tick")
        Assert.Equal("", MainWindow().ToolStripStatusLabel3.Text)
        Assert.False(MainWindow().tmrClearToolstripText.Enabled)
    End Sub

    <Fact>
    Public Sub OpenBackupAndLogsFolderStartExplorerOnTheFolder()
        Install()
        ' A fake explorer.exe in a fresh folder is put first on PATH and appends each of its
        ' arguments as a line to the file "opened".
        Dim strBin As String = Path.Combine(Path.GetTempPath(), "brimetor-explorer-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(strBin)
        File.WriteAllText(strBin & "/explorer.exe", "#!/bin/sh" & vbLf & "printf '%s\n' ""$@"" >> " & strBin & "/opened" & vbLf)
        Process.Start("chmod", "+x " & strBin & "/explorer.exe").WaitForExit()
        ' The colon separator makes this test depend on a Unix host. PATH stays changed for every
        ' later test in the process.
        Environment.SetEnvironmentVariable("PATH", strBin & ":" & Environment.GetEnvironmentVariable("PATH"))
        Raise(MainWindow(), "OpenBackupFolderToolStripMenuItem_Click")
        Raise(MainWindow(), "OpenLogsFolderToolStripMenuItem_Click")
        Dim sw As Stopwatch = Stopwatch.StartNew()
        ' The two launches finish on their own time, so the test polls for up to five seconds
        ' until both lines are present.
        Do Until File.Exists(strBin & "/opened") AndAlso File.ReadAllLines(strBin & "/opened").Length = 2 OrElse sw.ElapsedMilliseconds > 5000
            Threading.Thread.Sleep(100)
        Loop
        ' Sorting by length puts the backup folder first, which holds as long as its path is
        ' shorter than the log folder's.
        Assert.Equal({cThisApp.strBackupFolder, cThisApp.strLogFolder}, File.ReadAllLines(strBin & "/opened").OrderBy(Function(l) l.Length).ToArray())
    End Sub

    <Fact>
    Public Sub ProblemSolvingInformationNamesTheOperatingSystemVersion()
        Dim v As Version = Environment.OSVersion.Version
        ' GetOSVersion must join all four version parts with dots, revision included.
        Assert.Equal(v.Major & "." & v.Minor & "." & v.Build & "." & v.Revision, GetOSVersion())
        ' The start of the name is only checked on Unix.
        Assert.StartsWith(If(Environment.OSVersion.Platform = PlatformID.Unix, "Unix", ""), GetOSName())
    End Sub
End Class
