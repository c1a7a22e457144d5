''' <summary>
''' Tests of the environment check, run against a folder tree that Install sets up and whose root
''' every expected path is built from. ServeList and RunCheck keep a fixed order: serve the check
''' list and the DNS page, show the check window once, reset the global DNS flag, switch to English,
''' run CheckAll, then stop Timer1 and hide the window. The end-to-end tests read their results from
''' TextBox1, its colour, Timer1 and the newest DWC_EnvironmentCheck log. The other tests set the
''' shared Program, Sitedata and host fields and then call VersionCheck, isUpToDate, ChkHostname and
''' the Paclink account functions directly.
''' </summary>
Public Class CheckEnvTests
    ''' <summary>
    ''' Current-user key that the tests give MONITORMYCOLOR=255, so RegKey lines have a value to
    ''' compare with.
    ''' </summary>
    Private Const AgwKey As String = "HKEY_CURRENT_USER\Software\AGWMonitor\AGWMonitor\SETTINGS"

    Private Sub ServeList(ByVal strList As String)
        ' Without a network the check stops at a message box; fail instead of waiting for a click.
        Assert.True(My.Computer.Network.IsAvailable, "the check needs a network interface")
        ' Served with the Windows line ends that the tests' lists carry.
        WebPages("http://www.radio-net.example/downloads/checkthis.txt") = strList
        WebPages("http://www.dnswatch.info/") = "<div>A record found: 127.0.0.1 </div>"
        ' The window's first load runs init_app and the check in Dutch.
        If Not CheckWindow().Created Then CheckWindow().Show()
        ' A failed global DNS check turns the template off for the rest of the program's run.
        GetType(modChkEnv).GetField("blnGlobalDNSCheck", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static).SetValue(Nothing, True)
    End Sub

    ''' <summary>
    ''' Returns the window text after the English run, so the asserts see the second run's output.
    ''' </summary>
    Private Function RunCheck(ByVal strList As String) As String
        ServeList(strList)
        ' The check is then run again in English, as the main menu's Check Environment runs it.
        Language.LangCode = clsLanguage.LangCodes.English
        CheckAll()
        ' A disabled Forms timer no longer ticks, so the window cannot go on by itself after the
        ' test has hidden it.
        CheckWindow().Timer1.Enabled = False
        CheckWindow().Hide()
        Return CheckWindow().TextBox1.Text
    End Function

    <Fact>
    Public Sub CheckRunOnAListWithoutErrorsContinuesByItself()
        ' Install returns the folder that takes the place of c:\callania_sw in the lists:
        ' "c:\callania_sw\agwpe" is expected back as strRoot & "\agwpe".
        Dim strRoot As String = Install()
        My.Computer.Registry.SetValue(AgwKey, "MONITORMYCOLOR", 255)
        Dim strText As String = RunCheck("Message,Hello station" & vbCrLf & "Hostname,start" & vbCrLf & "Hostname,localhost,127.0.0.1" & vbCrLf & _
            "Folder,c:\callania_sw\agwpe" & vbCrLf & "Program,c:\callania_sw\AGWMonitor\agwmonitor.exe,0.0.0.0,advice" & vbCrLf & _
            "Program,c:\callania_sw\AGWMonitor\agwmonitor.exe,,advice" & vbCrLf & _
            "File,c:\callania_sw\paclink\bin\paclink.ini,True" & vbCrLf & "RegKey,HKEY_LOCAL_MACHINE\SOFTWARE\CALLANIA\Winlink,InstallPath" & vbCrLf & _
            "RegKey," & AgwKey & ",MONITORMYCOLOR,255,advice" & vbCrLf & "InstallRoot," & strRoot & ",advice" & vbCrLf)
        Assert.Contains("  done.", strText)
        Assert.Contains("> Hello station", strText)
        Assert.Contains("OK: Global DNS IP adres van host localhost [127.0.0.1] is equal to control value [127.0.0.1]", strText)
        Assert.Contains("OK: Folder " & strRoot & "\agwpe is found.", strText)
        Assert.Contains("OK: Program " & strRoot & "\AGWMonitor\agwmonitor.exe is found and up to date (version = 0.0.0.0).", strText)
        Assert.Contains("OK: File " & strRoot & "\paclink\bin\paclink.ini is found and is writeable.", strText)
        Assert.Contains("OK: RegKey HKEY_LOCAL_MACHINE\SOFTWARE\CALLANIA\Winlink InstallPath : " & strRoot, strText)
        Assert.Contains("OK: RegKey " & AgwKey & " MONITORMYCOLOR : 255", strText)
        Assert.Contains("OK: RootDir  : " & strRoot, strText)
        ' This line appears although the list has no line for it.
        Assert.Contains("OK: Paclink Callsign Account MYCALL is defined", strText)
        Assert.DoesNotContain("FAIL", strText)
        ' With no FAIL, the box turns LightGreen and Timer1 is set to 5000 ms.
        Assert.Equal(Color.LightGreen, CheckWindow().TextBox1.BackColor)
        Assert.Equal(5000, CheckWindow().Timer1.Interval)
        ' The log holds the same text as the window; line ends are made equal first, and the log
        ' has one more line end at its end.
        Assert.Equal(strText.Replace(vbCrLf, vbLf) & vbLf, NewestLog("DWC_EnvironmentCheck").Replace(vbCrLf, vbLf))
        ' Each hostname checked is written to the hosts file as IP, a tab and then the name.
        Assert.Contains("127.0.0.1" & vbTab & "localhost", File.ReadAllText(strRoot & "/CALLANIA/Winlink_hostsfile/hosts"))
    End Sub

    <Fact>
    Public Sub CheckFromTheMenuAfterTheWindowWentOnByItselfKeepsTheMainWindow()
        Install()
        ServeList("Message,Hello station" & vbCrLf)
        ' Raising Timer1_Tick lets the window go on by itself, before the menu runs the check a
        ' second time.
        Raise(CheckWindow(), "Timer1_Tick")
        Raise(MainWindow(), "EnglishToolStripMenuItem_Click")
        Raise(MainWindow(), "CheckEnvironmentToolStripMenuItem_Click")
        CheckWindow().Timer1.Enabled = False
        CheckWindow().Hide()
        Assert.True(MainWindow().EnglishToolStripMenuItem.Checked)
        ' Split gives one more part than there are matches, so the count is 1 when "No errors
        ' found." occurs exactly once.
        Assert.Equal(1, Split(NewestLog("DWC_EnvironmentCheck"), "No errors found.").Length - 1)
    End Sub

    <Fact>
    Public Sub EachLineKindFailsWhenItsThingIsMissingOrDiffers()
        Dim strRoot As String = Install()
        My.Computer.Registry.SetValue(AgwKey, "MONITORMYCOLOR", 255)
        ' Read-only, so the File line that asks for a writeable file fails.
        File.SetAttributes(strRoot & "/agwdigi/agwdigi.ini", FileAttributes.ReadOnly)
        ' Only the account TAC1 is left, so the callsign account check fails and TAC1 is reported
        ' as a tactical account.
        Call New IniFile(strRoot & "/paclink/bin/paclink.ini").WriteString("Properties", "Account Names", "TAC1|")
        ' Each line is chosen to fail. The last three lines have no advice, and one Program line
        ' gives a version of just two parts.
        Dim strText As String = RunCheck("Hostname,start" & vbCrLf & "Hostname,localhost,127.0.0.2" & vbCrLf & _
            "Folder,c:\callania_sw\nothere" & vbCrLf & "Program,c:\callania_sw\nothere.exe,1.0.0.0,advice A" & vbCrLf & _
            "Program,c:\callania_sw\AGWMonitor\agwmonitor.exe,1.0.0.0,advice B" & vbCrLf & "File,c:\callania_sw\nothere.ini,False" & vbCrLf & _
            "File,c:\callania_sw\agwdigi\agwdigi.ini,True" & vbCrLf & "RegKey,HKEY_LOCAL_MACHINE\SOFTWARE\CALLANIA\Winlink,Nothere" & vbCrLf & _
            "RegKey," & AgwKey & ",MONITORMYCOLOR,1,advice C" & vbCrLf & "InstallRoot,\callania_sw,advice D" & vbCrLf & _
            "Program,c:\callania_sw\AGWMonitor\agwmonitor.exe,1.2" & vbCrLf & "RegKey," & AgwKey & ",MONITORMYCOLOR,2" & vbCrLf & "InstallRoot,\other" & vbCrLf)
        Assert.Contains("FAIL: Global DNS IP adres van host localhost [127.0.0.1], is not equal to control value [127.0.0.2]", strText)
        Assert.Contains("FAIL: lokaal DNS IP address of host localhost [127.0.0.1] is not equal to control value [127.0.0.2]", strText)
        Assert.Contains("FAIL: Folder " & strRoot & "\nothere is not found.", strText)
        ' A missing program file is reported as a File that is not found.
        Assert.Contains("FAIL: File " & strRoot & "\nothere.exe is not found.", strText)
        Assert.Contains("is found but version not up to date (installed version = 0.0.0.0, released version = 1.0.0.0 (Older, on Major))." & vbCrLf & "  ----> advice B", strText)
        Assert.Contains("FAIL: File " & strRoot & "\nothere.ini is not found.", strText)
        Assert.Contains("FAIL: File " & strRoot & "\agwdigi\agwdigi.ini is found but is readonly.", strText)
        Assert.Contains("FAIL: RegKey HKEY_LOCAL_MACHINE\SOFTWARE\CALLANIA\Winlink Nothere : Not found.", strText)
        Assert.Contains("FAIL: RegKey " & AgwKey & " MONITORMYCOLOR : Value : 255 not equal to 1" & vbCrLf & "  ----> advice C", strText)
        Assert.Contains("FAIL: RootDir  : " & strRoot & " Not equal to \callania_sw" & vbCrLf & "  ----> advice D", strText)
        ' Lines without their advice, and a version of two parts.
        Assert.Contains("released version = 1.2 (Older, on Major)).", strText)
        Assert.Contains("FAIL: RegKey " & AgwKey & " MONITORMYCOLOR : Value : 255 not equal to 2", strText)
        Assert.Contains("FAIL: RootDir  : " & strRoot & " Not equal to \other", strText)
        Assert.Contains("FAIL: Paclink Callsign Account MYCALL is not defined", strText)
        Assert.Contains("WARNING: Paclink Tactical Account(s) defined" & vbCrLf & "  ----> Following Tactical Accounts are currently defined: TAC1", strText)
        ' One FAIL is enough for the red colour and for the Continue button's override text.
        Assert.Contains("Errors found; program will not start automatically", strText)
        Assert.Equal(Color.OrangeRed, CheckWindow().TextBox1.BackColor)
        Assert.Equal("I know there are errors but I want to continue.", CheckWindow().btnContinue.Text)
    End Sub

    <Fact>
    Public Sub VersionComparison()
        Install()
        Language.LangCode = clsLanguage.LangCodes.English
        Dim cases(,) As Object = {{-1, 0, 0, 0, False, "Absent, not installed"}, {1, 2, 3, 4, True, "Equal"}, {0, 9, 9, 9, False, "Older, on Major"},
            {1, 1, 9, 9, False, "Older, on Minor"}, {1, 2, 2, 9, False, "Older, on Build"}, {1, 2, 3, 3, False, "Older, on Revision"},
            {1, 2, 3, 5, True, "Newer, on Revision"}, {1, 2, 4, 0, True, "Newer, on Build"}, {1, 3, 0, 0, True, "Newer, on Minor"}, {2, 0, 0, 0, True, "Newer, on Major"}}
        For i As Integer = 0 To cases.GetUpperBound(0)
            ' Reset on each pass, so every case starts from the same released version.
            Program.intReleasedVersionMajor = 1 : Program.intReleasedVersionMinor = 2 : Program.intReleasedVersionBuild = 3 : Program.intReleasedVersionRevision = 4
            Program.intInstalledVersionMajor = cases(i, 0) : Program.intInstalledVersionMinor = cases(i, 1)
            Program.intInstalledVersionBuild = cases(i, 2) : Program.intInstalledVersionRevision = cases(i, 3)
            Assert.Equal(cases(i, 5), VersionCheck())
            Assert.Equal(cases(i, 4) AndAlso cases(i, 5) = "Equal", isUpToDate())
        Next
    End Sub

    <Fact>
    Public Sub HostnameChecksWithAndWithoutNetwork()
        Install()
        WebPages("http://www.dnswatch.info/") = "<div>A record found: 127.0.0.1 </div>"
        blnNetworkAvailable = True
        ' Cleared, so the assert below sees only the entry that this call makes.
        strEtcHost = ""
        Assert.True(ChkHostname("localhost", "127.0.0.1"))
        Assert.Equal("127.0.0.1" & vbTab & "localhost", strEtcHost)
        WebPages("http://www.dnswatch.info/") = "<div>A record found: 10.1.2.3 </div>"
        ' The same control value now fails, because the page reports 10.1.2.3.
        Assert.False(ChkHostname("localhost", "127.0.0.1"))

        ' Without a network the check uses the IPHosts table. Names match without regard to case,
        ' and a name that is not in the table passes.
        blnNetworkAvailable = False
        IPHosts = {New IpHost_Struct With {.IP = "127.0.0.1", .FQDN = "winlink.example"}}
        Assert.True(ChkHostname("WINLINK.example", "127.0.0.1"))
        Assert.False(ChkHostname("winlink.example", "127.0.0.9"))
        Assert.True(ChkHostname("other.example", "127.0.0.9"))
    End Sub

    <Fact>
    Public Sub PaclinkAccountChecks()
        Install()
        Sitedata.Callsign = "PA0ABC"
        ' Entries are separated by "|". The callsign must be a whole entry, and every other entry
        ' is listed as tactical, each followed by a space.
        Sitedata.AccountsList = "TAC1|PA0ABC|TAC2|"
        Assert.True(PaclinkCallsignAccountDefined())
        Assert.Equal("TAC1 TAC2 ", getPaclinkTacticalAccountList())
        Sitedata.AccountsList = "PA0ABCD|"
        ' PA0ABCD is not the callsign PA0ABC, so no callsign account is found.
        Assert.False(PaclinkCallsignAccountDefined())
        Assert.Equal("PA0ABCD ", getPaclinkTacticalAccountList())
    End Sub
End Class
