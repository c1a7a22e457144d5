''' <summary>
''' Exercises profiles stored in the settings INI: a list and a default under [Configurations], plus
''' sections named by the profile and a suffix such as _Settings or _Winlink_Codes. Tests create,
''' pick, delete and save profiles through the main window. They then read the file back, or rerun
''' init_app to see the values reloaded.
''' </summary>
Public Class ProfileTests
    ''' <summary>
    ''' Three profiles, with Default as the default. FIELD and HOME each have only some of the
    ''' sections, so each test reads a key that only one profile holds.
    ''' </summary>
    Private Const TwoProfiles As String = "[Configurations]" & vbCrLf & "Default=Default" & vbCrLf & "ConfigList=Default,FIELD,HOME" & vbCrLf & _
        "[Default_Settings]" & vbCrLf & "Callsign=PA0AAA" & vbCrLf & "[FIELD_Settings]" & vbCrLf & "Callsign=PA0FFF" & vbCrLf & _
        "[FIELD_PHG_Data]" & vbCrLf & "Power=3" & vbCrLf & "[HOME_Settings]" & vbCrLf & "Callsign=PA0HHH" & vbCrLf & _
        "[HOME_Winlink_Codes]" & vbCrLf & "WinlinkPassword=secret" & vbCrLf

    <Fact>
    Public Sub NewProfileIsListedAndBecomesTheDefault()
        Install()
        ' The new profile takes its name from the combo box text. It is appended to ConfigList,
        ' becomes the default, and is saved with the current window values; here that is the
        ' MYCALL callsign of a fresh setup.
        MainWindow().ComboBox1.Text = "FIELD"
        Raise(MainWindow(), "btnNewProfile_Click")
        Assert.Contains("FIELD", MainWindow().ComboBox1.Items.Cast(Of Object).Select(Function(o) o.ToString()))
        Dim ini As New IniFile(cThisApp.strIniFilePath)
        Assert.Equal("FIELD", ini.GetString("Configurations", "Default", ""))
        Assert.Equal("Default,FIELD", ini.GetString("Configurations", "ConfigList", ""))
        Assert.Equal("MYCALL", ini.GetString("FIELD_Settings", "Callsign", ""))
    End Sub

    <Fact>
    Public Sub PickingAProfileLoadsItsValues()
        Install(TwoProfiles)
        Assert.Equal("PA0AAA", MainWindow().txtCallsign.Text)
        ' Changing SelectedIndex loads that profile at once. Index 1 is FIELD, following
        ' ConfigList order.
        MainWindow().ComboBox1.SelectedIndex = 1
        Assert.Equal("PA0FFF", MainWindow().txtCallsign.Text)
        ' The FIELD profile's Power=3 is used directly as the list index.
        Assert.Equal(3, MainWindow().lstPower.SelectedIndex)
        MainWindow().ComboBox1.SelectedIndex = 2
        ' Index 2 is HOME, whose password comes from its _Winlink_Codes section.
        Assert.Equal("secret", MainWindow().txtWinlinkPW.Text)
    End Sub

    <Fact>
    Public Sub DeleteProfileKeepsTheOthers()
        Install(TwoProfiles)
        MainWindow().ComboBox1.SelectedIndex = 1
        ' Deleting removes the selected profile from ConfigList and drops its sections, while
        ' every other section and key keeps its value.
        Raise(MainWindow(), "btnDeleteProfile_Click")
        Dim ini As New IniFile(cThisApp.strIniFilePath)
        Assert.Equal("Default,HOME", ini.GetString("Configurations", "ConfigList", ""))
        Assert.Equal("", ini.GetString("FIELD_Settings", "Callsign", ""))
        Assert.Equal("PA0AAA", ini.GetString("Default_Settings", "Callsign", ""))
        Assert.Equal("PA0HHH", ini.GetString("HOME_Settings", "Callsign", ""))
        Assert.Equal("secret", ini.GetString("HOME_Winlink_Codes", "WinlinkPassword", ""))
        ' No file named after the INI plus _tmp may remain afterwards.
        Assert.False(File.Exists(cThisApp.strIniFilePath & "_tmp"))
    End Sub

    <Fact>
    Public Sub SavedSettingsShowAgainAfterARestart()
        Install()
        ' Form1_Load runs before the edits, so the window starts from its loaded state.
        Raise(MainWindow(), "Form1_Load")
        MainWindow().txtCallsign.Text = "PA9SAV"
        MainWindow().nudMaxFrames.Value = 2
        Choose(MainWindow().rdbModePacket)
        Choose(MainWindow().rbtOpModeHoldForInternet)
        MainWindow().cmbEmailClients.SelectedIndex = 0
        Raise(MainWindow(), "SaveSettingsToolStripMenuItem_Click")
        Dim ini As New IniFile(cThisApp.strIniFilePath)
        ' Saving writes five sections for the Default profile.
        For Each strSection As String In {"Default_Settings", "Default_PHG_Data", "Default_PacketRadio_Parameters", "Default_RMSRelay_OpMode", "Default_Winlink_Codes"}
            Assert.Contains("[" & strSection & "]", File.ReadAllText(cThisApp.strIniFilePath))
        Next
        Assert.Equal(EmailClients(0).Name, ini.GetString("EmailClient", "Emailclient", ""))
        MainWindow().txtCallsign.Text = "OTHER"
        ' init_app reads the file again, replacing the edited callsign with the saved one.
        init_app()
        Assert.Equal("PA9SAV", MainWindow().txtCallsign.Text)
        Assert.Equal(2D, MainWindow().nudMaxFrames.Value)
        Assert.Equal("RMSPacket", Sitedata.StartupMode)
        Assert.True(MainWindow().rbtOpModeHoldForInternet.Checked)
        ' The email client index is restored from the saved client name.
        Assert.Equal(0, intEmailClient)
    End Sub

    <Fact>
    Public Sub ReadCurrentTakesTheValuesOfPaclinkAndRmsPacket()
        Dim strRoot As String = Install()
        Dim paclink As New IniFile(strRoot & "/paclink/bin/paclink.ini")
        paclink.WriteString("Properties", "Site Callsign", "PA1CUR")
        paclink.WriteString("Properties", "Grid Square", "JO33CC")
        paclink.WriteString("Properties", "EMail Password", "mailpw")
        paclink.WriteString("Properties", "Account Names", "PA1CUR|TAC|")
        Dim rms As New IniFile(strRoot & "/RMS Packet/RMS Packet.ini")
        rms.WriteString("Site Properties", "Password", "wlpw")
        rms.WriteString("Site Properties", "Base Callsign", "PA1BAS")
        ' Reading the current values fills the window from both program files: the callsign,
        ' locator and mail password from paclink, and the Winlink password and base call from RMS
        ' Packet.
        Raise(MainWindow(), "btnReadCurrent_Click")
        Assert.Equal("PA1CUR", MainWindow().txtCallsign.Text)
        Assert.Equal("JO33CC", MainWindow().txtLocator.Text)
        Assert.Equal("mailpw", MainWindow().txtEmailPW.Text)
        Assert.Equal("wlpw", MainWindow().txtWinlinkPW.Text)
        Assert.Equal("PA1BAS", MainWindow().txtRMSBaseCallsign.Text)
        ' The account list is kept exactly as written, trailing bar included.
        Assert.Equal("PA1CUR|TAC|", Sitedata.AccountsList)
    End Sub

    <Fact>
    Public Sub TacticalAccountsHeaderCountsTheAccountsOtherThanTheCallsign()
        Dim strRoot As String = Install()
        ' Call New writes one key without keeping the IniFile object.
        Call New IniFile(strRoot & "/paclink/bin/paclink.ini").WriteString("Properties", "Account Names", "TAC1|MYCALL|TAC2|")
        ' The list is read before the load handler fills the labels from it.
        GetTacticalAccountsList()
        Raise(MainWindow(), "Form1_Load")
        ' MYCALL, the callsign, is left out of both the count and the list, so three names give 2.
        ' "Tactital" is the label text exactly as the program sets it.
        Assert.Equal("Tactital Accounts (2)", MainWindow().lblTacticalAccountsHead.Text)
        Assert.Equal("TAC1, TAC2", MainWindow().lblTacticalAccountsList.Text)
    End Sub
End Class
