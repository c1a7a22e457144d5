''' <summary>
''' Checks how the generated RMS packet and paclink settings follow the window values and the
''' startup mode, and how simulate and update log a change. Most tests regenerate the RMS packet
''' file through RmsPacketIni, which turns simulation off and writes from the current values.
''' </summary>
Public Class RulesTests
    <Fact>
    Public Sub OnlyTheSignOnIsCutToEightyCharacters()
        Dim strRoot As String = Install()
        ' A long location pushes the sign on past 80 characters.
        MainWindow().txtLocation.Text = "A location with a very long name somewhere in the field"
        Dim rms As IniFile = RmsPacketIni(strRoot)
        Dim strSignOn As String = rms.GetString("Port 1 Properties", "Sign On", "")
        ' The sign on is cut to exactly 80 characters and ends in ">", while the beacon text keeps
        ' its full length.
        Assert.Equal(80, strSignOn.Length)
        Assert.StartsWith("Welkom, RMS MYCALL-10 , Regio 0, Oef: Naam oefening, Loc: A location", strSignOn)
        Assert.EndsWith(">", strSignOn)
        Assert.EndsWith(",PL:256,MF:4,MS:3", rms.GetString("Port 1 Properties", "Beacon Text", ""))
        Assert.True(rms.GetString("Port 1 Properties", "Beacon Text", "").Length > 80)
    End Sub

    ''' <summary>The texts start with a space, which the INI file, as on Windows, does not keep.</summary>
    <Fact>
    Public Sub RelayModeTextsFollowTheOperatingMode()
        Dim strRoot As String = Install()
        MainWindow().txtLocation.Text = "" : MainWindow().txtExercise.Text = "" : MainWindow().txtDARESteam.Text = ""
        setStartupMode(C_MODE_RMSRELAY)
        For Each mode As String() In {({"1", "Normal"}), ({"2", "Radio"}), ({"3", "Hold"})}
            ' Operating modes 1, 2 and 3 name the relay in the texts as Normal, Radio and Hold.
            Sitedata.intOperatingMode = CInt(mode(0))
            ' A new backup folder per pass keeps one pass's backups from meeting the next within
            ' the same second.
            cThisApp.strBackupFolder = strRoot & "-backups" & mode(0)
            Dim rms As IniFile = RmsPacketIni(strRoot)
            Assert.StartsWith("Winlink RMS Relay-" & mode(1) & " ,", rms.GetString("Site Properties", "Additional Info", ""))
            ' The beacon starts with the bracketed locator, which is the same in every mode.
            Assert.StartsWith("[JO21AX] ", rms.GetString("Port 1 Properties", "Beacon Text", ""))
            Assert.Contains(" MYCALL-10 Winlink RMS Relay-" & mode(1) & " ,PL:", rms.GetString("Port 1 Properties", "Beacon Text", ""))
            Assert.Equal("Welkom, RMS MYCALL-10 Relay-" & mode(1) & " , PL:256, MF:4, MS:3", rms.GetString("Port 1 Properties", "Sign On", ""))
        Next
    End Sub

    <Fact>
    Public Sub RelayOptionsFollowTheMode()
        Dim strRoot As String = Install()
        Dim paclink As New IniFile(strRoot & "/paclink/bin/paclink.ini")
        Dim rms As New IniFile(strRoot & "/RMS Packet/RMS Packet.ini")
        blnSimulate = False
        ' In RMSRelayPaclink mode, paclink goes through the relay on localhost, while the RMS
        ' packet file keeps its relay option off.
        setStartupMode(C_MODE_RMSRELAYPACLINK)
        WinlinkConfigFiles()
        Assert.Equal("True", paclink.GetString("Properties", "Use RMS Relay", ""))
        Assert.Equal("localhost", paclink.GetString("Properties", "RMS Relay IP Path", ""))
        Assert.Equal("False", rms.GetString("Site Properties", "Use RMS Relay", ""))
        ' Appending to the backup folder between updates gives each run its own folder.
        cThisApp.strBackupFolder &= "2"
        setStartupMode(C_MODE_RMSRELAY)
        WinlinkConfigFiles()
        ' In RMSRelay mode, the RMS packet file uses the relay instead.
        Assert.Equal("True", rms.GetString("Site Properties", "Use RMS Relay", ""))
        Assert.Equal("localhost", rms.GetString("Site Properties", "RMS Relay", ""))
        cThisApp.strBackupFolder &= "3"
        setStartupMode(C_MODE_PACLINK)
        WinlinkConfigFiles()
        ' Plain Paclink mode turns the paclink relay option back off.
        Assert.Equal("False", paclink.GetString("Properties", "Use RMS Relay", ""))
    End Sub

    <Fact>
    Public Sub PasswordsAreMaskedInTheLog()
        Dim strRoot As String = Install()
        ' INI_start selects the file that the following UpdateSimulateINI calls work on.
        INI_start(strRoot & "/paclink/bin/paclink.ini")
        ' The log is emptied, so its whole text can be compared.
        strLogging = ""
        blnSimulate = True
        UpdateSimulateINI("Properties", "Secure Login Password", "newsecret")
        UpdateSimulateINI("Properties", "Grid Square", "JO99ZZ")
        ' The password key's values are masked on both lines, while Grid Square logs both its new
        ' and old value in plain text.
        Assert.Equal("  check Secure Login Password to ********" & vbCrLf & "  *** not equal: ********" & vbCrLf & _
                     "  check Grid Square to JO99ZZ" & vbCrLf & "  *** not equal: JO21AX" & vbCrLf, strLogging)
        blnSimulate = False
        UpdateSimulateINI("Properties", "Secure Login Password", "newsecret")
        ' With simulation off, the value is written and logged as "Set", still masked.
        Assert.EndsWith("  Set Secure Login Password to ********" & vbCrLf, strLogging)
        Assert.Equal("newsecret", New IniFile(strRoot & "/paclink/bin/paclink.ini").GetString("Properties", "Secure Login Password", ""))
    End Sub
End Class
