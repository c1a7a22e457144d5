Imports System.IO
Imports System.Net

Module modChkEnv
    Public blnEnvironmentCheck As Boolean = True
    ''' <summary>
    ''' Cleared by ChkHostname when a host's global DNS address differs from the record's control
    ''' value. Nothing in this module sets it back to True, so after one mismatch CheckAll skips the
    ''' hosts template for the rest of the process.
    ''' </summary>
    Private blnGlobalDNSCheck As Boolean = True
    ''' <summary>
    ''' Working copy of the check list under the application data path. CheckAll sets it before
    ''' calling GetUpdateFile, which builds its temporary download name from it.
    ''' </summary>
    Private strCheckFile As String
    ''' <summary>
    ''' Copy shipped beside the executable, used to seed strCheckFile when no downloaded or earlier
    ''' copy exists.
    ''' </summary>
    Private strOrigCheckFile As String
    Private blnFileExists As Boolean
    ''' <summary>
    ''' Report text built up during a run. CheckAll starts it fresh and every Chk function appends
    ''' one line per result, so their output only lands in the report after CheckAll has started it.
    ''' </summary>
    Private strStatusText As String

    ''' <summary>
    ''' Holds one program's path, split into folder and file name, plus its installed and released
    ''' versions as four integer parts each. The single shared instance Program is overwritten by
    ''' each ChkProgram call, so getVersion, isUpToDate and VersionCheck always read the last
    ''' program stored.
    ''' </summary>
    Public Structure applicationType
        Public strProgramFilename As String
        Public strProgramFolder As String
        Public blnUpToDate As Boolean
        Public intInstalledVersionMajor As Integer
        Public intInstalledVersionMinor As Integer
        Public intInstalledVersionBuild As Integer
        Public intInstalledVersionRevision As Integer
        Public strInstalledVersion As String
        Public intReleasedVersionMajor As Integer
        Public intReleasedVersionMinor As Integer
        Public intReleasedVersionBuild As Integer
        Public intReleasedVersionRevision As Integer
        Public strReleasedVersion As String

    End Structure
    ''' <summary>
    ''' Shared scratch record for the program currently being checked by ChkProgram.
    ''' </summary>
    Public Program As applicationType

    ''' <summary>
    ''' Set True at the start of CheckAll and cleared by GetUpdateFile when the network is down or
    ''' the download fails with a general exception. When it is False, ChkHostname skips all DNS
    ''' lookups and no hosts template is written.
    ''' </summary>
    Public blnNetworkAvailable As Boolean
    ''' <summary>
    ''' Read by ChkHostname only to choose between an INFO line and silence when a host has no
    ''' hosts-file entry; it is not set in this module.
    ''' </summary>
    Public blnHostsFilePresent As Boolean

    ''' <summary>
    ''' Runs the whole environment check. It fetches the check list, walks its comma-separated
    ''' records and hands each to a Chk function, then adds the account checks, optionally writes
    ''' the hosts template, and finally colours the form and logs the report. Any failing check sets
    ''' blnError, which decides whether the form continues on its own.
    ''' </summary>
    Public Sub CheckAll()
        Dim blnError As Boolean
        ' Tracks whether the first Hostname record has been seen; that record triggers the
        ' hosts-file read instead of a hostname check.
        Dim blnStartHosts As Boolean = False

        frmCheckEnv.Text = cThisApp.strTitle & "  ... " & Language.Translate("checking environment") & "..."
        frmCheckEnv.ToolStripStatusLabel1.Text = "---"
        frmCheckEnv.ToolStripStatusLabel2.Text = cThisApp.strTitle
        frmCheckEnv.TextBox1.BackColor = Color.LightGray
        ' The report opens with a header naming the program and the current time, and each later
        ' step appends to it.
        strStatusText = Language.Translate("Overview of checks for program") & " " & cThisApp.strTitle & " " & Language.Translate("at") & " " & CStr(Date.Now)
        ' Both paths must be set before GetUpdateFile runs, because it derives its temporary
        ' download name from strCheckFile.
        strCheckFile = cThisApp.strAppDataPath & "\checkthis.txt"
        strOrigCheckFile = Application.StartupPath & "\checkthis.txt"
        blnError = False
        ' Optimistically True here; GetUpdateFile may clear it, and the hostname checks and
        ' template step depend on its final value.
        blnNetworkAvailable = True

        ' The continue button stays disabled until every check has finished.
        frmCheckEnv.btnContinue.Enabled = False
        frmCheckEnv.btnContinue.Text = "---"

        strStatusText = strStatusText & vbCrLf & vbCrLf & _
            Language.Translate("getting new version info file from internet...")
        frmCheckEnv.TextBox1.Text = strStatusText
        ' The repeated DoEvents calls let the form paint the status text before the download
        ' blocks the UI thread.
        frmCheckEnv.Refresh()
        Application.DoEvents()
        frmCheckEnv.Show()
        Application.DoEvents()
        Application.DoEvents()
        Application.DoEvents()
        ' A failed download is not an error by itself; the run falls back to whatever check file
        ' is already on disk.
        If GetUpdateFile("http://www.radio-net.example/downloads/checkthis.txt") Then
            strStatusText = strStatusText & Language.Translate("  done.")
        Else
            strStatusText = strStatusText & Language.Translate("  failed to get file from Internet, trying to use previously downloaded file")
        End If

        Dim strEtcHostsRecords As String = ""

        ' When no check file exists yet, the shipped copy is copied in. If that copy fails, the
        ' next File.Exists test finds nothing and the run is marked as failed.
        If File.Exists(strCheckFile) Then
            blnFileExists = True
        Else
            Try
                My.Computer.FileSystem.CopyFile(strOrigCheckFile, strCheckFile)
            Catch ex As Exception
                blnFileExists = False
            End Try
        End If

        If File.Exists(strCheckFile) Then

            strStatusText = strStatusText & vbCrLf & _
                Language.Translate(" reading from ") & strCheckFile & _
                Language.Translate(" created at ") & CStr(System.IO.File.GetLastWriteTime(strCheckFile)) & _
                vbCrLf

            Dim strFileContent As String = System.IO.File.ReadAllText(strCheckFile)
            ' CRLF is first folded to LF so the text splits into lines with either line ending. A
            ' trailing newline yields an empty last line, which falls through to Case Else.
            Dim strLines() As String = Split(Replace(strFileContent, vbCrLf, vbLf), Chr(10))

            frmCheckEnv.TextBox1.Text = strStatusText
            frmCheckEnv.Refresh()
            Application.DoEvents()
            Application.DoEvents()
            Application.DoEvents()
            Application.DoEvents()

            For Each currentline As String In strLines
                Debug.Print("Line = " & currentline)
                ' Each record is comma-separated with its type in the first field, so no field can
                ' hold a comma and a Message text stops at its first comma. A record with fewer
                ' fields than its case indexes makes the array access throw.
                Dim results() As String = Split(currentline, ",")
                ' Unknown record types and blank lines are ignored.
                Select Case results(0)
                    Case "Message"
                        Dim strMessage = results(1)
                        ' Messages only add a framed block to the report and never set blnError.
                        Beep()

                        strStatusText = strStatusText & vbCrLf & StrDup(3, "=") & Language.Translate("Message") & StrDup(6, "=") & vbCrLf
                        strStatusText = strStatusText & "> " & strMessage
                        strStatusText = strStatusText & vbCrLf & StrDup(3, "=") & Language.Translate("End message") & StrDup(3, "=") & vbCrLf

                    Case "Hostname"
                        ' The first Hostname record clears the collected host records and appends
                        ' the hosts-file read-out to the report; its own fields are not checked.
                        ' Each later Hostname record goes to ChkHostname with the host name in the
                        ' second field and the expected address in the third.
                        If blnStartHosts = False Then
                            strEtcHost = ""
                            strStatusText = strStatusText & vbCrLf & Language.Translate("Checking hostnames used for Winlink") & "...." & vbCrLf
                            frmCheckEnv.TextBox1.Text = strStatusText
                            frmCheckEnv.Refresh()
                            Application.DoEvents()
                            Application.DoEvents()
                            Application.DoEvents()
                            Application.DoEvents()
                            strStatusText = strStatusText & readEtcHosts()

                            frmCheckEnv.TextBox1.Text &= strStatusText
                            blnStartHosts = True
                        Else
                            If ChkHostname(results(1), results(2)) = False Then
                                blnError = True
                            End If
                        End If

                    Case "Folder"
                        ' A path that starts, ignoring case, with the fixed default root is moved
                        ' under the configured root strCALLANIA_SW_Root. With the root set to
                        ' D:\Apps, the default prefix followed by \bin\tool.exe becomes
                        ' D:\Apps\bin\tool.exe. The Program and File cases repeat the same
                        ' rewrite.
                        If UCase(Left(results(1), Len("c:\callania_sw"))) = UCase("c:\callania_sw") Then
                            If UCase(strCALLANIA_SW_Root) <> UCase("c:\callania_sw") Then
                                results(1) = strCALLANIA_SW_Root & Mid(results(1), Len("c:\callania_sw") + 1, Len(results(1)) - Len("c:\callania_sw"))
                            End If
                        End If

                        If ChkFolder(results(1)) = False Then
                            blnError = True
                        End If

                    Case "Program"
                        If UCase(Left(results(1), Len("c:\callania_sw"))) = UCase("c:\callania_sw") Then
                            If UCase(strCALLANIA_SW_Root) <> UCase("c:\callania_sw") Then
                                results(1) = strCALLANIA_SW_Root & Mid(results(1), Len("c:\callania_sw") + 1, Len(results(1)) - Len("c:\callania_sw"))
                            End If
                        End If

                        ' The file check runs first: existence, plus writeability when the third
                        ' field reads True. The version check runs only if that passed, and an
                        ' optional fourth field is an advice line added under a version failure.
                        If ChkFile(results(1), isTrue(results(2))) = False Then
                            blnError = True
                        ElseIf ChkProgram(results(1), results(2)) = False Then
                            blnError = True
                            If results.Count > 3 Then strStatusText = strStatusText & vbCrLf & "  ----> " & results(3)
                        End If

                    Case "File"
                        If UCase(Left(results(1), Len("c:\callania_sw"))) = UCase("c:\callania_sw") Then
                            If UCase(strCALLANIA_SW_Root) <> UCase("c:\callania_sw") Then
                                results(1) = strCALLANIA_SW_Root & Mid(results(1), Len("c:\callania_sw") + 1, Len(results(1)) - Len("c:\callania_sw"))
                            End If
                        End If

                        If ChkFile(results(1), isTrue(results(2))) = False Then
                            blnError = True
                        End If

                    Case "RegKey"
                        ' With a fourth field, the registry value must equal it, and an optional
                        ' fifth field supplies advice. With only three fields, the value merely
                        ' has to be non-empty.
                        If results.Count > 3 Then
                            ' check if regkey value is equal to requested value
                            If ChkRegKeyValue(results(1), results(2), results(3)) = False Then
                                blnError = True
                                If results.Count > 4 Then strStatusText = strStatusText & vbCrLf & "  ----> " & results(4)
                            End If
                        Else
                            If ChkRegKey(results(1), results(2)) = False Then
                                blnError = True
                            End If
                        End If
                    Case "InstallRoot"
                        ' The third field, when present, is advice shown under a failed root
                        ' comparison.
                        If ChkInstallRoot(results(1)) = False Then
                            blnError = True
                            If results.Count > 2 Then strStatusText = strStatusText & vbCrLf & "  ----> " & results(2)
                        End If
                    Case Else
                        'do nothing
                End Select
            Next
        Else
            ' Without any check file no record is checked, so the run is marked as failed.
            strStatusText = strStatusText & "  no previously downloaded version files found"
            blnError = True
        End If

        'check for presence of Tactical account identical to Callsign account
        ' report  even though not error as it could be by design
        'first read Paclink config file for Account names (tactical account names)

        ReadPaclinkAccountList()

        ' The two account checks split Sitedata.AccountsList after ReadPaclinkAccountList has run.
        ' A missing callsign account is an error.
        If PaclinkCallsignAccountDefined() = True Then

            strStatusText = strStatusText & vbCrLf & Language.Translate("OK") & ": Paclink Callsign Account " & Sitedata.Callsign & " " & Language.Translate("is defined")
        Else
            strStatusText = strStatusText & vbCrLf & Language.Translate("FAIL") & ": Paclink Callsign Account " & Sitedata.Callsign & " " & Language.Translate("is not defined")

            blnError = True
        End If

        ' Any account other than the callsign account is reported as a warning but still sets
        ' blnError, so the form will not continue by itself.
        If getPaclinkTacticalAccountList() = "" Then
            strStatusText = strStatusText & vbCrLf & Language.Translate("OK") & ": " & Language.Translate("No Paclink Tactical Account(s) defined")
        Else
            strStatusText = strStatusText & vbCrLf & Language.Translate("WARNING") & ": " & Language.Translate("Paclink Tactical Account(s) defined")
            strStatusText = strStatusText & vbCrLf & "  ----> " & Language.Translate("Following Tactical Accounts are currently defined: ")

            strStatusText = strStatusText & getPaclinkTacticalAccountList()
            blnError = True
        End If

        'update EtcHostsTemplate
        If blnNetworkAvailable = True And blnGlobalDNSCheck = True Then CreateEtcHostsTemplate(strEtcHost)

        ' The hosts template written just above is skipped when the network was marked unavailable
        ' or any hostname's global DNS address differed from its control value.
        frmCheckEnv.btnContinue.Enabled = True

        ' Errors stop the timer so the user must press the button; a clean run arms the timer at
        ' 5000 ms and turns the text box green.
        If blnError = True Then
            frmCheckEnv.Timer1.Enabled = False
            frmCheckEnv.TextBox1.BackColor = Color.OrangeRed
            frmCheckEnv.btnContinue.Text = Language.Translate("I know there are errors but I want to continue.")
            strStatusText = strStatusText & vbCrLf & vbCrLf & Language.Translate("Errors found; program will not start automatically, please take corrective actions.")
            blnEnvironmentCheck = True
        Else
            frmCheckEnv.Timer1.Interval = 5000
            frmCheckEnv.Timer1.Enabled = True
            frmCheckEnv.TextBox1.BackColor = Color.LightGreen
            frmCheckEnv.btnContinue.Text = Language.Translate("Continue")
            frmCheckEnv.btnClipboard.Text = Language.Translate("Copy to Clipboard")
            strStatusText = strStatusText & vbCrLf & vbCrLf & Language.Translate("No errors found.")
            blnEnvironmentCheck = True
        End If
        frmCheckEnv.TextBox1.Text = strStatusText
        frmCheckEnv.TextBox1.DeselectAll()

        frmCheckEnv.Refresh()
        ' The full report, including every Chk line, is passed to WriteLogFile under a fixed name.
        WriteLogFile("DWC_EnvironmentCheck", strStatusText)
    End Sub

    ''' <summary>
    ''' Overwrites the hosts template under the configured root with a header, a localhost line and
    ''' then strRecords, the host records gathered during the run. A missing folder or unwritable
    ''' path makes the StreamWriter constructor throw, and nothing here catches it.
    ''' </summary>
    Public Sub CreateEtcHostsTemplate(ByVal strRecords As String)
        'Send hostname and IP address info to temp file for inclusion of template of local hosts file
        Dim strHostsFile As String
        strHostsFile = strCALLANIA_SW_Root & "\CALLANIA\Winlink_hostsfile\hosts"
        ' The False argument makes the writer replace any earlier template instead of appending to
        ' it.
        Dim bw As New StreamWriter(strHostsFile, False)
        With bw
            .WriteLine("#etc/hosts created by the : " & cThisApp.strTitle & " utility at " & CStr(Date.Now))
            .WriteLine("#")
            .WriteLine("127.0.0.1" & vbTab & "localhost")
            .WriteLine("#")
            .WriteLine("# Winlink ip-addresses")
            .WriteLine("#")
            .WriteLine(strRecords)
            .WriteLine("#")
            .WriteLine("#") 'add blank line at the end otherwise last line ( record) gets lost....
            .WriteLine("#")
        End With
        bw.Close()
        strStatusText = strStatusText & vbCrLf & Language.Translate("INFO") & ": " & Language.Translate("Template of local hosts file saved") & " (" & strHostsFile & ")"
    End Sub

    ''' <summary>
    ''' Downloads strURL to a temporary file next to strCheckFile and only then replaces the old
    ''' check file, so a failed download leaves the previous copy in place. Returns True whenever no
    ''' exception occurs. An HttpListenerException only returns False, while any other exception, or
    ''' no network at all, also shows a warning box and clears blnNetworkAvailable.
    ''' </summary>
    Public Function GetUpdateFile(ByVal strURL As String) As Boolean
        GetUpdateFile = True
        If My.Computer.Network.IsAvailable Then
            Try
                Dim WebC As New System.Net.WebClient
                Dim BackupInfoFile As String
                ' define backupinfo file
                BackupInfoFile = strCheckFile & ".tmp"
                ' get current backupinfo file from internet
                WebC.DownloadFile(strURL, BackupInfoFile)
                ' The old file is deleted before the move because File.Move refuses to overwrite
                ' an existing target.
                If File.Exists(BackupInfoFile) = True Then
                    'remove previous info file
                    If File.Exists(strCheckFile) = True Then
                        File.Delete(strCheckFile)
                    End If
                    'store info file for future reference
                    File.Move(BackupInfoFile, strCheckFile)
                End If
            Catch exh As HttpListenerException
                GetUpdateFile = False
            Catch ex As Exception
                MessageBox.Show("Error accessing the info file on internet " & vbCrLf & " Error : " & ex.Message, "Error in " & cThisApp.strTitle, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                GetUpdateFile = False
                blnNetworkAvailable = False
            End Try
        Else
            MessageBox.Show("Error accessing the network" & vbCrLf & " Error : Network down", "Error in " & cThisApp.strTitle, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            GetUpdateFile = False
            blnNetworkAvailable = False
        End If
    End Function

    ''' <summary>
    ''' Only the text True, in any letter case, gives True; every other value, including an empty
    ''' string, gives False.
    ''' </summary>
    Public Function isTrue(ByVal strTrueFalse As String) As Boolean
        isTrue = False
        If UCase(strTrueFalse) = "TRUE" Then isTrue = True
    End Function

    ''' <summary>
    ''' Registry.GetValue returns Nothing for a missing key or value, and Nothing compares equal to
    ''' an empty string in Visual Basic. So a missing entry and an empty value both fail.
    ''' </summary>
    Public Function ChkRegKey(ByVal strKey As String, ByVal strSubKey As String) As Boolean
        Dim strTemp As String = ""
        ChkRegKey = False

        Dim strResult As String = CStr(My.Computer.Registry.GetValue(strKey, strSubKey, Nothing))
        If Not strResult = "" Then
            ChkRegKey = True
            strTemp = Language.Translate("OK") & ": RegKey " & strKey & " " & strSubKey & " : " & strResult
        Else
            ChkRegKey = False
            strTemp = Language.Translate("FAIL") & ": RegKey " & strKey & " " & strSubKey & " : " & Language.Translate("Not found") & "."

        End If
        strStatusText = strStatusText & vbCrLf & strTemp
    End Function

    ''' <summary>
    ''' Drops everything up to and including the first colon of the configured root before
    ''' comparing, ignoring case. A root of D:\Apps is compared as \Apps, so the record must hold a
    ''' path without a drive letter; a root with no colon is compared whole.
    ''' </summary>
    Public Function ChkInstallRoot(ByVal strRootDir As String) As Boolean
        'check if current Winlink install directory is same as RootDir from DWC (c:\callania_SW etc)
        Dim strTemp As String = ""
        Dim strInstalledRootDir As String
        ChkInstallRoot = False
        'compare install root  for Winlink (c:\....) with current RootDir (strCALLANIA_SW_Root)

        Dim intPos As Integer
        ' If the root is Nothing, IndexOf throws and the catch keeps the root unchanged for the
        ' comparison.
        Try
            intPos = strCALLANIA_SW_Root.IndexOf(":")
            If intPos <> -1 Then
                strInstalledRootDir = strCALLANIA_SW_Root.Substring(intPos + 1)
            Else
                strInstalledRootDir = strCALLANIA_SW_Root
            End If
        Catch ex As Exception
            strInstalledRootDir = strCALLANIA_SW_Root
        End Try

        If UCase(strInstalledRootDir) = UCase(strRootDir) Then
            ChkInstallRoot = True
            strTemp = Language.Translate("OK") & ": RootDir  : " & strInstalledRootDir
        Else
            ChkInstallRoot = False
            strTemp = Language.Translate("FAIL") & ": RootDir  : " & strInstalledRootDir & " " & Language.Translate("Not equal to") & " " & strRootDir

        End If
        strStatusText = strStatusText & vbCrLf & strTemp
    End Function

    ''' <summary>
    ''' Splits the pipe-separated account list and joins every non-empty entry other than the
    ''' callsign, each followed by a space. With callsign AB1 and list AB1|XY2|QR3|, the result is
    ''' XY2 QR3 with a trailing space. An empty result means no other account is defined.
    ''' </summary>
    Public Function getPaclinkTacticalAccountList() As String
        'compile list of tactical Paclink Accounts (excluding Callsign account)
        getPaclinkTacticalAccountList = ""
        Dim strAccounts() As String = Split(Sitedata.AccountsList, "|")
        Dim intIndex As Integer

        'generate list of tactical Paclink Accounts
        For intIndex = 0 To strAccounts.Count - 1
            If strAccounts(intIndex) <> "" Then
                If strAccounts(intIndex) = Sitedata.Callsign Then
                    ' do nothing
                Else
                    getPaclinkTacticalAccountList &= strAccounts(intIndex) & " "
                End If
            End If
        Next
    End Function

    ''' <summary>
    ''' Returns True as soon as one entry equals Sitedata.Callsign; empty entries from doubled or
    ''' trailing separators are skipped.
    ''' </summary>
    Public Function PaclinkCallsignAccountDefined() As Boolean
        PaclinkCallsignAccountDefined = False
        Dim strAccounts() As String = Split(Sitedata.AccountsList, "|")

        Dim intB As Integer
        For intB = 0 To strAccounts.Count - 1
            If strAccounts(intB) <> "" Then
                If strAccounts(intB) = Sitedata.Callsign Then
                    PaclinkCallsignAccountDefined = True
                    Exit For
                End If
            End If
        Next
    End Function

    ''' <summary>
    ''' Reads the account names straight from the INI file rather than from Sitedata.AccountsList.
    ''' It fills TacticalAccounts with a comma-separated list and a count, both leaving out the
    ''' callsign account.
    ''' </summary>
    Public Sub GetTacticalAccountsList()

        Dim IniPaclink As New IniFile(ProgramPaths.Paclink & "\" & ProgramPaths.IniPaclink)
        Dim strList As String = IniPaclink.GetString("Properties", "Account Names", "")
        Dim intCount As Integer
        If strList = "" Then
            TacticalAccounts.strAccountList = ""
            TacticalAccounts.numAccounts = 0
        Else

            'derive list of tactical accounts (excluding callsign account)
            TacticalAccounts.strAccountList = ""
            Dim strAccounts() As String = Split(strList, "|")
            Dim intB As Integer
            intCount = 0

            ' The loop stops one short of the last split element. For AB1|XY2|QR3| with callsign
            ' AB1, it visits AB1, XY2 and QR3 but not the empty string after the final separator,
            ' giving XY2, QR3 and a count of 2.
            For intB = 0 To (strAccounts.Count - 2)
                Debug.Print("strB " & intB & " = " & strAccounts(intB))
                If Not strAccounts(intB) = Sitedata.Callsign Then
                    intCount += 1
                    ' The first kept account is added bare and later ones with a leading comma and
                    ' space, so the list has no leading separator.
                    Select Case intCount
                        Case 1
                            TacticalAccounts.strAccountList &= strAccounts(intB)

                        Case Else
                            TacticalAccounts.strAccountList &= ", " & strAccounts(intB)
                    End Select
                End If
            Next
            TacticalAccounts.numAccounts = intCount
        End If

    End Sub

    ''' <summary>
    ''' Passes only when the registry value, read as text, equals RequiredValue. The report line
    ''' shows both values on failure.
    ''' </summary>
    Public Function ChkRegKeyValue(ByVal strKey As String, ByVal strSubKey As String, RequiredValue As String) As Boolean
        Dim strTemp As String = ""
        ChkRegKeyValue = False

        Dim strResult As String = CStr(My.Computer.Registry.GetValue(strKey, strSubKey, Nothing))
        If strResult = RequiredValue Then
            ChkRegKeyValue = True
            strTemp = Language.Translate("OK") & ": RegKey " & strKey & " " & strSubKey & " : " & strResult
        Else
            ChkRegKeyValue = False
            strTemp = Language.Translate("FAIL") & ": RegKey " & strKey & " " & strSubKey & " : " & Language.Translate("Value") & " : " & strResult & " " & Language.Translate("not equal to") & " " & RequiredValue
        End If
        strStatusText = strStatusText & vbCrLf & strTemp
    End Function

    ''' <summary>
    ''' Plain lookup that adds nothing to the report; a missing key or value gives Nothing.
    ''' </summary>
    Public Function RegKeyValue(ByVal strKey As String, ByVal strSubKey As String) As String
        'return value of registry key
        Dim strResult As String = CStr(My.Computer.Registry.GetValue(strKey, strSubKey, Nothing))
        RegKeyValue = strResult

    End Function

    ''' <summary>
    ''' With the network up, compares the host's global DNS and local DNS addresses with the
    ''' expected strIPCheck; with it down, only the hosts-file entry is compared. Any mismatch, or
    ''' no local DNS answer, returns False. No global DNS answer is not an error by itself.
    ''' </summary>
    Public Function ChkHostname(ByVal strHostName As String, ByVal strIPCheck As String) As Boolean
        ChkHostname = True
        'check if IP address relation in /etc/hosts file is same as suggested in CheckThis.txt file

        'check global DNS
        'and then check local DNS 
        'in both cases report when not equal

        'then check hosts file
        'report when deviates from suggested value

        'but only do hosts file check if there is no global dns host relation


        ' first check global DNS relation

        '3 situations:
        '   - no network available
        'error
        'for sysop: strIPaddress has to be present and equal to strIPcheck
        'for enduser: strIPaddress is not important
        '   - network available and DNS relation not available error for sysop
        '   - network available and DNS relation available but not equal to strIPcheck error
        '       this requires adapting etchost file to strIPAddress

        Dim strIPEtcHost As String = IPEtcHost(strHostName)

        ' The hosts-file address looked up above is used only in the no-network branch.
        Dim strIPNet As String
        Dim strTemp As String
        ' An empty string from any lookup is treated as the name not resolving.
        If blnNetworkAvailable = True Then
            'Check hosts DNS relation against CheckThis check. There are no restrictions
            strIPNet = WebDNS(strHostName)
            If Not strIPNet = "" Then
                'found relation between hostname and IP-address
                If strIPCheck = strIPNet Then
                    'host resolves correctly, DNS entry confirms control value
                    'no need to change hosts file template

                    strStatusText = strStatusText & vbCrLf & Language.Translate("OK") & ": Global DNS IP adres van host " & strHostName & " [" & strIPNet & "] " & _
                                    Language.Translate("is equal to control value") & " [" & strIPCheck & "]"
                Else
                    'global DNS address for hostname is not as suggested by the check
                    'please adapt /etc/hosts file so Winlink program can be used
                    strStatusText = strStatusText & vbCrLf & Language.Translate("FAIL") & ": Global DNS IP adres van host " & strHostName & " [" & strIPNet & "], " & _
                                    Language.Translate("is not equal to control value") & " [" & strIPCheck & "]" & vbCrLf & "----> " & _
                                     Language.Translate("Please report this to ") & cThisApp.strCompany
                    ' A global mismatch also clears blnGlobalDNSCheck, which stops CheckAll from
                    ' writing the hosts template.
                    ChkHostname = False
                    blnGlobalDNSCheck = False
                End If
                ' The globally resolved address goes to add_EtcHostRecord whether or not it
                ' matched, but only when global DNS answered at all.
                add_EtcHostRecord(strIPNet, strHostName)
            End If

            'check if local DNS entry for hostname is similar to suggested IPaddress
            strTemp = IPDNS(strHostName)

            ' Local DNS must both resolve the host and return strIPCheck; unlike global DNS, a
            ' missing answer fails the check.
            If Not strTemp = "" Then
                ' hostname known in local DNS
                If strTemp = strIPCheck Then
                    ' hostname address identical to suggested IP address
                    strStatusText = strStatusText & vbCrLf & Language.Translate("OK") & ": lokaal DNS " & Language.Translate("IP address of host ") & strHostName & " [" & strTemp & "] " & _
                                     Language.Translate("is equal to control value") & " [" & strIPCheck & "]"
                Else
                    ' ip address of hostname different from suggested IP address
                    strStatusText = strStatusText & vbCrLf & Language.Translate("FAIL") & ": lokaal DNS " & Language.Translate("IP address of host ") & strHostName & " [" & strTemp & "] " & _
                                     Language.Translate("is not equal to control value") & " [" & strIPCheck & "]" & vbCrLf & "  ----> " & _
                                     Language.Translate("Please report this to ") & cThisApp.strCompany

                    ChkHostname = False
                End If
            Else
                ' hostname not known in local DNS
                ' report error and advise to update local DNS server
                strStatusText = strStatusText & vbCrLf & Language.Translate("FAIL") & ": lokaal DNS " & Language.Translate("IP address of host ") & strHostName & " " & _
                                 Language.Translate("can not be determined") & _
                                 vbCrLf & "  ----> " & _
                                     Language.Translate("Please report this to ") & cThisApp.strCompany

                ChkHostname = False
            End If
        Else  'no network available

            'no DNS check possible 
            strStatusText = strStatusText & vbCrLf & Language.Translate("WARNING") & ": " & Language.Translate("No network, IP address check is limitted to check hosts entries against control values")

            'hosts file check only 
            ' if no IP address in lokale EtcHost file  : ok as state is logical given the situation
            ' if IP address in lokale EtcHost file  : check is done
            If Not strIPEtcHost = "" Then ' host relation IP in local file
                ' Without a network, no hosts entry at all is accepted, and only an entry that
                ' differs from strIPCheck fails.
                If strIPEtcHost = strIPCheck Then
                    'host in hosts file conforms with control value
                    strStatusText = strStatusText & vbCrLf & Language.Translate("OK") & ": lokaal EtcHosts IP adres van host " & strHostName & " is [" & strIPEtcHost & "] " & _
                                    Language.Translate("is equal to control value") & " " & strIPCheck
                Else
                    'host in hosts file not conforms with control value
                    strStatusText = strStatusText & vbCrLf & Language.Translate("FAIL") & ": lokaal EtcHosts IP adres van host " & strHostName & _
                                        Language.Translate("can not be determined") & vbCrLf & "  ----> " & _
                                     Language.Translate("Please report this to ") & cThisApp.strCompany
                    ChkHostname = False
                End If
            Else ' no host-IP relation in local file
                'check if host file is present
                If blnHostsFilePresent = True Then
                    'inform user that host relation is absent
                    strStatusText = strStatusText & vbCrLf & Language.Translate("INFO") & ": " & Language.Translate("No hosts file entry for host : ") & " " & strHostName
                Else
                    ' no /etc/hosts file present so no way to make sure dns can be resolved
                    ' wil be reported as global DNS missing
                End If
            End If

        End If
        ' The form is refreshed after every hostname so progress shows while the lookups block.
        frmCheckEnv.TextBox1.Text = strStatusText
        frmCheckEnv.Refresh()
        Application.DoEvents()
        Application.DoEvents()
        Application.DoEvents()
        Application.DoEvents()

        Return ChkHostname
    End Function

    ''' <summary>
    ''' Passes when the file exists, and when blnWriteable is True also requires the read-only
    ''' attribute to be clear. Other access restrictions are not tested.
    ''' </summary>
    Public Function ChkFile(ByVal strFilePath As String, Optional ByVal blnWriteable As Boolean = False) As Boolean
        'Check if given file is present
        Dim strTemp As String = ""
        ChkFile = False
        If My.Computer.FileSystem.FileExists(strFilePath) Then
            ChkFile = True
            If blnWriteable = True Then
                Dim objInfo As System.IO.FileInfo
                objInfo = My.Computer.FileSystem.GetFileInfo(strFilePath)
                If objInfo.IsReadOnly = True Then
                    ChkFile = False

                    strTemp = Language.Translate("FAIL") & ": " & Language.Translate("File") & " " & strFilePath & " " & Language.Translate("is found but is readonly.")
                Else
                    ChkFile = True
                    strTemp = Language.Translate("OK") & ": " & Language.Translate("File") & " " & strFilePath & " " & Language.Translate("is found and is writeable.")
                End If
            Else
                strTemp = Language.Translate("OK") & ": " & Language.Translate("File") & " " & strFilePath & " " & Language.Translate("is found.")
            End If
        Else
            strTemp = Language.Translate("FAIL") & ": " & Language.Translate("File") & " " & strFilePath & " " & Language.Translate("is not found.")
            ChkFile = False
        End If
        strStatusText = strStatusText & vbCrLf & strTemp
    End Function

    Public Function ChkFolder(ByVal strFolderPath As String) As Boolean
        'Check if given Folder is present
        Dim strTemp As String = ""
        ChkFolder = False

        ' Only the folder's existence is tested, not its permissions.
        If My.Computer.FileSystem.DirectoryExists(strFolderPath) Then
            ChkFolder = True

            strTemp = Language.Translate("OK") & ": Folder " & strFolderPath & " " & Language.Translate("is found.")
        Else
            strTemp = Language.Translate("FAIL") & ": Folder " & strFolderPath & " " & Language.Translate("is not found.")
            ChkFolder = False
        End If
        strStatusText = strStatusText & vbCrLf & strTemp
    End Function

    ''' <summary>
    ''' Stores the released version in Program, splits the path into folder and file name, then
    ''' reads the installed version and compares the two. A program that is found passes on presence
    ''' alone when strVersion is empty.
    ''' </summary>
    Public Function ChkProgram(ByVal strProgramPath As String, Optional ByVal strVersion As String = "0.0.0.0") As Boolean
        'The file is present in the expected location or strProgramPath and version number is equal to checkthis
        Dim strTemp As String = ""
        Dim intIndex As Integer
        ChkProgram = False
        Program.strReleasedVersion = strVersion
        ' An empty version or missing parts count as 0.
        Dim strV() As String = Split(If(strVersion = "", "0", strVersion) & ".0.0.0", ".")
        ' Padding with .0.0.0 guarantees at least four parts: 2.1 becomes 2.1.0.0.0 and gives 2,
        ' 1, 0, 0. Parts beyond the fourth are ignored, and a non-numeric part makes CInt throw.
        Program.intReleasedVersionMajor = CInt(strV(0))
        Program.intReleasedVersionMinor = CInt(strV(1))
        Program.intReleasedVersionBuild = CInt(strV(2))
        Program.intReleasedVersionRevision = CInt(strV(3))

        '  check for file presence
        If My.Computer.FileSystem.FileExists(strProgramPath) Then
            ' The last backslash of the trimmed path splits it: C:\Apps\tool.exe gives folder
            ' C:\Apps and file tool.exe. A path with no backslash gets an empty folder.
            intIndex = InStrRev(strProgramPath.Trim, "\")
            If intIndex = 0 Then
                Program.strProgramFolder = ""
                Program.strProgramFilename = strProgramPath.Trim
            Else
                Program.strProgramFolder = Left(strProgramPath.Trim, intIndex - 1)
                Program.strProgramFilename = Right(strProgramPath.Trim, Len(strProgramPath.Trim) - intIndex)
            End If
            ChkProgram = True
            ' getVersion must run after the folder and file name are stored, and isUpToDate and
            ' VersionCheck then read what it put in Program.
            If Not strVersion = "" Then
                ' check for version info
                getVersion()
                If isUpToDate() = True Then
                    ChkProgram = True
                    strTemp = Language.Translate("OK") & ": " & Language.Translate("Program") & " " & strProgramPath & " " & Language.Translate("is found and up to date (version = ") & Program.strInstalledVersion & ")."

                Else
                    Dim strStat As String = VersionCheck()
                    ChkProgram = False
                    strTemp = Language.Translate("FAIL") & ": " & Language.Translate("Program") & " " & strProgramPath & " " & Language.Translate("is found but version not up to date (installed version = ") & Program.strInstalledVersion & ", " & _
                                Language.Translate("released version") & " = " & Program.strReleasedVersion & " (" & strStat & "))."
                End If
            Else
                ' no version required as strversion is empty
                ChkProgram = True
            End If

        Else
            strTemp = Language.Translate("FAIL") & ": " & Language.Translate("Program") & " " & strProgramPath & " " & Language.Translate("not found.")
        End If
        strStatusText = strStatusText & vbCrLf & strTemp
    End Function

    ''' <summary>
    ''' Rebuilds the path from Program's folder and file name, so an empty folder yields \name. It
    ''' copies the product version parts, not the file version parts, into Program and returns True.
    ''' GetVersionInfo throws if the file does not exist.
    ''' </summary>
    Public Function getVersion() As Boolean

        ' get version of current program
        Dim strProgramFile As String = Program.strProgramFolder & "\" & Program.strProgramFilename

        Dim myVersionInfo As System.Diagnostics.FileVersionInfo = _
            System.Diagnostics.FileVersionInfo.GetVersionInfo(strProgramFile)

        Program.intInstalledVersionMajor = myVersionInfo.ProductMajorPart
        Program.intInstalledVersionMinor = myVersionInfo.ProductMinorPart
        Program.intInstalledVersionBuild = myVersionInfo.ProductBuildPart
        Program.intInstalledVersionRevision = myVersionInfo.ProductPrivatePart
        Program.strInstalledVersion = CStr(Program.intInstalledVersionMajor) & "." & _
                            CStr(Program.intInstalledVersionMinor) & "." & _
                            CStr(Program.intInstalledVersionBuild) & "." & _
                            CStr(Program.intInstalledVersionRevision)
        Return True
    End Function

    ''' <summary>
    ''' Compares parts from major downward, with the first unequal part deciding. Only an exact
    ''' match of all four parts returns True; any difference, including an installed version newer
    ''' than the released one, leaves the result False.
    ''' </summary>
    Public Function isUpToDate() As Boolean
        ' check if program ia up to date
        isUpToDate = False
        If Program.intInstalledVersionMajor = -1 Then
            ' no version number so is not up to date
            isUpToDate = False

        ElseIf Program.intReleasedVersionMajor > Program.intInstalledVersionMajor Then
            isUpToDate = False

        ElseIf Program.intReleasedVersionMajor = Program.intInstalledVersionMajor Then

            If Program.intReleasedVersionMinor > Program.intInstalledVersionMinor Then
                isUpToDate = False

            ElseIf Program.intReleasedVersionMinor = Program.intInstalledVersionMinor Then

                If Program.intReleasedVersionBuild > Program.intInstalledVersionBuild Then
                    isUpToDate = False

                ElseIf Program.intReleasedVersionBuild = Program.intInstalledVersionBuild Then

                    If Program.intReleasedVersionRevision > Program.intInstalledVersionRevision Then
                        isUpToDate = False

                    ElseIf Program.intReleasedVersionRevision = Program.intInstalledVersionRevision Then
                        isUpToDate = True

                    End If
                End If
            End If

        End If
    End Function

    Public Function VersionCheck() As String

        Dim strVC As String = "Undetermined"
        ' no version number so is not up to date
        If Program.intInstalledVersionMajor = -1 Then
            strVC = Language.Translate("Absent, not installed")

        ElseIf Program.intReleasedVersionMajor > Program.intInstalledVersionMajor Then
            strVC = Language.Translate("Older, on Major")

        ElseIf Program.intReleasedVersionMajor = Program.intInstalledVersionMajor Then

            If Program.intReleasedVersionMinor > Program.intInstalledVersionMinor Then
                strVC = Language.Translate("Older, on Minor")

            ElseIf Program.intReleasedVersionMinor = Program.intInstalledVersionMinor Then

                If Program.intReleasedVersionBuild > Program.intInstalledVersionBuild Then
                    strVC = Language.Translate("Older, on Build")

                ElseIf Program.intReleasedVersionBuild = Program.intInstalledVersionBuild Then

                    If Program.intReleasedVersionRevision > Program.intInstalledVersionRevision Then
                        strVC = Language.Translate("Older, on Revision")

                    ElseIf Program.intReleasedVersionRevision = Program.intInstalledVersionRevision Then
                        strVC = Language.Translate("Equal")
                    Else
                        strVC = Language.Translate("Newer, on Revision")

                    End If
                Else
                    strVC = Language.Translate("Newer, on Build")

                End If
            Else
                strVC = Language.Translate("Newer, on Minor")

            End If
        Else
            strVC = Language.Translate("Newer, on Major")
        End If
        Return strVC
    End Function

End Module
