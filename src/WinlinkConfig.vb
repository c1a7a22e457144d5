''' <summary>
''' Builds the configuration of a set of packet radio and Winlink programs from one shared set of
''' site data. It either writes that configuration or, when blnSimulate is set, only compares it.
''' WinlinkConfigFiles drives a run: for each program it appends a header to strLogging, then calls
''' a per-program routine. That routine opens an INI file with INI_start and passes every setting
''' through UpdateSimulateINI, which writes to or checks the module-wide objIniFile. AGW Monitor
''' goes to the registry and the digipeater beacon to a text file instead. ReadCurrentSettings fills
''' Sitedata from the Paclink and RMS Packet INI files, and setStartupMode picks the script template
''' that WinlinkStartup copies. Because objIniFile and strLogging are shared, INI_start must come
''' before each group of UpdateSimulateINI calls, and the log reaches disk only at the end of
''' WinlinkConfigFiles.
''' </summary>
Module WinlinkConfig
    ''' <summary>
    ''' PHGText is put unchanged into the RMS Packet texts and BEACON.TXT, while the WL_ fields are
    ''' converted with CStr and written to the RMS Packet port 1 properties.
    ''' </summary>
    Public PHGData As PHGdata_Struct
    ''' <summary>
    ''' StartupMode is set only through setStartupMode; the Paclink, RMSPacket, WinlinkConfigFiles
    ''' and SchrijfBeaconTXTFile routines branch on it.
    ''' </summary>
    Public Sitedata As Sitedata_Struct
    ''' <summary>
    ''' These three figures are written to RMS Packet and are also appended as PL, MF and MS to
    ''' every RMS Packet text.
    ''' </summary>
    Public Packetdata As Packetdata_Struct

    ''' <summary>
    ''' Starts in the Paclink mode, which matches the default template name on the next line.
    ''' </summary>
    Public strWinlinkStartup As String = C_MODE_PACLINK
    ''' <summary>
    ''' Template name under Startup\Templates that WinlinkStartup copies. An empty value makes
    ''' WinlinkStartup delete Start_Winlink.vbs instead.
    ''' </summary>
    Private strStartupFile As String = "Start_Paclink.vbs"
    ''' <summary>
    ''' When True, every writer only reads and compares and logs the differences. No backups, INI
    ''' writes, registry writes or beacon file writes happen.
    ''' </summary>
    Public blnSimulate As Boolean = False
    ''' <summary>
    ''' Most paths are built by appending "\..." to this root, so it is expected without a trailing
    ''' backslash.
    ''' </summary>
    Public strCALLANIA_SW_Root As String
    ''' <summary>
    ''' Holds a folder and an INI file name for each program; callers join them as folder &amp; "\"
    ''' &amp; file.
    ''' </summary>
    Public ProgramPaths As ProgramPaths_Struct

    ''' <summary>
    ''' Collects the log of one run. WinlinkConfigFiles clears it at the start and writes it out at
    ''' the end.
    ''' </summary>
    Public strLogging As String
    ''' <summary>
    ''' Set by WriteLogFile after a successful write and opened by display_loggingfile.
    ''' </summary>
    Public strLoggingFile As String

    Public strConfigList As String
    Public strConfigDefault As String
    Public strLastConfig As String

    ''' <summary>
    ''' UpdateSimulateINI always works on whichever file INI_start opened last.
    ''' </summary>
    Public objIniFile As IniFile

    ''' <summary>
    ''' These strings are the only values setStartupMode accepts without an error message. The
    ''' chosen one is also stored in Sitedata.StartupMode and shown in the status bar.
    ''' </summary>
    Public Const C_MODE_PACLINK As String = "Paclink"
    Public Const C_MODE_RMSPACKET As String = "RMSPacket"
    Public Const C_MODE_RMSRELAY As String = "RMSRelay"
    Public Const C_MODE_PACLINK_SCHEDULER As String = "PaclinkScheduler"
    Public Const C_MODE_RMSRELAYPACLINK As String = "RMSRelayPaclink"
    Public Const C_MODE_DISABLED As String = "Disabled"

    Public Structure PHGdata_Struct
        Dim Power As Integer
        Dim Height As String
        Dim Gain As Integer
        Dim Direction As Integer
        Dim Rate As Byte
        Dim PHGText As String
        Dim WL_Power As Long
        Dim WL_Height As Long
        Dim WL_Gain As Integer
        Dim WL_Direction As String
    End Structure
    Public Structure Packetdata_Struct
        Dim PacketLength As Long
        Dim MaxFrames As Long
        Dim MaxStreams As Long
    End Structure
    Public Structure ProgramPaths_Struct
        Dim AGWPE As String
        Dim AGWMonitor As String
        Dim AGWDigi As String
        Dim Paclink As String
        Dim RMSPacket As String
        Dim RMSRelay As String
        Dim PopAlert As String

        Dim IniAGWPE As String
        Dim IniAGWMonitor As String
        Dim IniAGWDigi As String
        Dim IniPaclink As String
        Dim IniRMSPacket As String
        Dim IniRMSRelay As String
        Dim IniPopAlert As String
    End Structure
    Public Structure Sitedata_Struct
        Dim StartupMode As String
        Dim Callsign As String
        Dim AccountsList As String
        Dim Locator As String
        Dim Location As String
        Dim Exercise As String
        Dim CALLANIATeam As String
        Dim RMSBaseCallsign As String
        Dim EmailPassword As String
        Dim WinlinkPassword As String
        ''' <summary>
        ''' Written to RMS Relay through CStr, so it appears there as "True" or "False".
        ''' </summary>
        Dim blnHFForwarding As Boolean
        ''' <summary>
        ''' The values 1, 2 and 3 pick the Normal, Radio and Hold wording in the RMS Relay texts of
        ''' RMSPacket; RMSRelay writes the number itself.
        ''' </summary>
        Dim intOperatingMode As Integer
    End Structure

    ''' <summary>
    ''' Maps a mode to its startup template; Paclink and PaclinkScheduler share one script. For an
    ''' unknown mode, a message box appears and strStartupFile keeps its previous value. The unknown
    ''' string is still stored in Sitedata.StartupMode and shown in the status bar.
    ''' </summary>
    Sub setStartupMode(ByRef strStartup As String)
        Select Case strStartup
            Case C_MODE_PACLINK
                strStartupFile = "Start_Paclink.vbs"
            Case C_MODE_RMSPACKET
                strStartupFile = "Start_RMS_Packet.vbs"
            Case C_MODE_RMSRELAY
                strStartupFile = "Start_RMS_Packet_Relay.vbs"
            Case C_MODE_PACLINK_SCHEDULER
                strStartupFile = "Start_Paclink.vbs"
            Case C_MODE_RMSRELAYPACLINK
                strStartupFile = "Start_RMS_Packet_Relay_Paclink.vbs"
            Case C_MODE_DISABLED
                strStartupFile = ""
            Case Else
                MsgBox("Foute keuze voor Winlink startup mode", MsgBoxStyle.Critical)
        End Select
        ' Only the Disabled mode turns the grbUpdateConfig group off; every other value, including
        ' an unknown one, turns it on.
        If (strStartup = C_MODE_DISABLED) Then
            frmMain.grbUpdateConfig.Enabled = False
        Else
            frmMain.grbUpdateConfig.Enabled = True
        End If
        Sitedata.StartupMode = strStartup

        frmMain.ToolStripStatusLabel4.Text = "Mode : " & strStartup
    End Sub

    ''' <summary>
    ''' Runs the program blocks in a fixed order: AGWPE, Paclink, the scheduler files, RMS Packet
    ''' with its relay options, AGW Digi, the AGWMonitor registry, RMS Relay and Pop Alert. Each
    ''' block is guarded by If (True), so all of them run.
    ''' </summary>
    Sub WinlinkConfigFiles()
        ' Cleared by the first block that runs; at the end it chooses between the "No files
        ' selected" and the "Checked/Updated" status text.
        Dim blnFirstLine As Boolean = True
        Dim strLine As String = ""
        Dim strFilename As String = ""

        If (blnSimulate) Then
            frmMain.ToolStripStatusLabel3.Text = "Checking Winlink config files: "
        Else
            frmMain.ToolStripStatusLabel3.Text = "Updating Winlink config files: "
        End If

        ' Clearing first means the log file of this run holds only this run's lines.
        strLogging = ""

        '--- Are AGWPE settings active - check INI file

        If (True) Then
            If (blnFirstLine) Then
                blnFirstLine = False
                strLine = "AGWPE"
            Else
                strLine = strLine & ", AGWPE"
            End If
            frmMain.ToolStripStatusLabel3.Text = frmMain.ToolStripStatusLabel3.Text & strLine
            strFilename = ProgramPaths.AGWPE & "\" & ProgramPaths.IniAGWPE
            If (blnSimulate) Then
                strLogging = strLogging & "Begin check " & strFilename & vbCrLf
            Else : strLogging = strLogging & "Begin update " & strFilename & vbCrLf
            End If
            agwpe(strFilename)
        End If

        '--- Are Paclink settings active - check INI file

        If (True) Then
            If (blnFirstLine) Then
                blnFirstLine = False
                strLine = "Paclink"
            Else
                strLine = strLine & ", Paclink"
            End If
            frmMain.ToolStripStatusLabel3.Text = frmMain.ToolStripStatusLabel3.Text & strLine
            strFilename = ProgramPaths.Paclink & "\" & ProgramPaths.IniPaclink
            If (blnSimulate) Then
                strLogging = strLogging & "Begin check " & strFilename & vbCrLf
            Else : strLogging = strLogging & "Begin update " & strFilename & vbCrLf
            End If
            Paclink(strFilename)
        End If

        '--- Scheduler config - write the dummy startup .vbs file, and the INI file
        If (Sitedata.StartupMode = C_MODE_PACLINK_SCHEDULER) And (blnSimulate = False) Then
            Create_scheduler_dummy_script()
            SchrijfBrarevelINIFile(strCALLANIA_SW_Root & "\callania\callania_paclinkscheduler\daresdigi.ini")
        End If

        '--- Are RMS Packet settings active - check INI file

        If (True) Then

            If (blnFirstLine) Then
                blnFirstLine = False
                strLine += "RMS Packet"
            Else : strLine += ", RMS Packet"
            End If
            strFilename = ProgramPaths.RMSPacket & "\" & ProgramPaths.IniRMSPacket
            If (blnSimulate) Then
                strLogging = strLogging & "Begin check " & strFilename & vbCrLf
            Else : strLogging = strLogging & "Begin update " & strFilename & vbCrLf
            End If
            ' RMSPacket_Relay must follow this call, because it reopens objIniFile on its own
            ' fixed path and sends its writes there.
            RMSPacket(strFilename)

            'Specific Relay options in the RMS Packet INI file
            Select Case Sitedata.StartupMode
                ' Only the RMSRelay mode turns Use RMS Relay on here. RMSRelayPaclink falls into
                ' Case Else and gets False, while the Paclink routine sets its own Use RMS Relay
                ' to True for that mode.
                Case C_MODE_RMSRELAY
                    strLogging = strLogging & "Begin set the RMS Packet-Relay options " & vbCrLf
                    RMSPacket_Relay(True)
                Case Else
                    strLogging = strLogging & "Begin set the RMS Packet (no RMS Relay) options " & vbCrLf
                    RMSPacket_Relay(False)
            End Select


        End If

        '--- Are AGW Digi settings active - check INI file

        If (True) Then
            If (blnFirstLine) Then
                blnFirstLine = False
                strLine += "AGW Digi"
            Else : strLine = strLine & ", AGW Digi"
            End If
            frmMain.ToolStripStatusLabel3.Text = frmMain.ToolStripStatusLabel3.Text & strLine
            strFilename = ProgramPaths.AGWDigi & "\" & ProgramPaths.IniAGWDigi
            If (blnSimulate) Then
                strLogging = strLogging & "Begin check " & strFilename & vbCrLf
            Else : strLogging = strLogging & "Begin update " & strFilename & vbCrLf
            End If
            AGWDigi(strFilename)

        End If

        '--- Are AGWMonitor settings present in registry ??
        If (True) Then
            If (blnSimulate) Then
                strLogging = strLogging & "Begin check registry for AGWMonitor" & strFilename & vbCrLf
            Else : strLogging = strLogging & "Begin update registry for AGWMonitor" & strFilename & vbCrLf
            End If
            ' The AGWMonitor step works on the registry, so it takes no filename and makes no
            ' backup.
            AGWMonitor()
        End If

        '--- Are RMSRelay settings active - check INI file

        If (True) Then

            If (blnFirstLine) Then
                blnFirstLine = False
                strLine += "RMS Relay"
            Else : strLine = strLine & ", RMS Relay"
            End If
            frmMain.ToolStripStatusLabel3.Text = frmMain.ToolStripStatusLabel3.Text & strLine
            strFilename = ProgramPaths.RMSRelay & "\" & ProgramPaths.IniRMSRelay
            If (blnSimulate) Then
                strLogging = strLogging & "Begin check " & strFilename & vbCrLf
            Else : strLogging = strLogging & "Begin update " & strFilename & vbCrLf
            End If
            RMSRelay(strFilename)
        End If

        frmMain.ToolStripStatusLabel3.Text = frmMain.ToolStripStatusLabel3.Text & strLine

        '--- Are POP ALERT settings present in registry ??
        If (True) Then
            strFilename = ProgramPaths.PopAlert & "\" & ProgramPaths.IniPopAlert
            If (blnSimulate) Then
                strLogging = strLogging & "Begin check " & strFilename & vbCrLf
            Else : strLogging = strLogging & "Begin update " & strFilename & vbCrLf
            End If
            ' Pop Alert runs last, after the status label has been built, so it adds nothing to
            ' that label.
            PopAlert(strFilename)
        End If

        ' With all blocks enabled, the AGWPE block has already cleared blnFirstLine, so the
        ' Checked/Updated texts are the ones shown.
        If (blnFirstLine) Then
            If (blnSimulate) Then
                frmMain.ToolStripStatusLabel3.Text = " No files selected for check"
            Else : frmMain.ToolStripStatusLabel3.Text = " No files selected for update"
            End If
        Else
            If (blnSimulate) Then
                frmMain.ToolStripStatusLabel3.Text = "Checked config files"
            Else : frmMain.ToolStripStatusLabel3.Text = "Updated config files"
            End If
        End If

        ' WriteLogFile adds a timestamp to the DWC_Config prefix, so each run gets its own file.
        WriteLogFile("DWC_Config", strLogging)

    End Sub

    ''' <summary>
    ''' Uses strStartupFile, so setStartupMode has to run first for the chosen mode to take effect.
    ''' AllDialogs lets Windows show its progress and overwrite dialogs, and with
    ''' UICancelOption.DoNothing a cancel by the user ends the copy without an exception.
    ''' </summary>
    Sub WinlinkStartup()

        'Remove the existing file before copy/paste of the templates file.
        'Delete the file using Microsoft.VisualBasic.FileIO.FileSystem. 

        Dim strFilename As String = strCALLANIA_SW_Root & "\Startup\Start_Winlink.vbs"

        If (strStartupFile <> "") Then
            My.Computer.FileSystem.CopyFile(strCALLANIA_SW_Root & "\Startup\Templates\" & strStartupFile, strCALLANIA_SW_Root & "\Startup\Start_Winlink.vbs",
            FileIO.UIOption.AllDialogs, FileIO.UICancelOption.DoNothing)
        Else
            ' In Disabled mode the script is deleted only if it exists, and it goes straight out
            ' rather than to the Recycle Bin.
            If (My.Computer.FileSystem.FileExists(strFilename)) Then
                My.Computer.FileSystem.DeleteFile(strFilename, FileIO.UIOption.AllDialogs, FileIO.RecycleOption.DeletePermanently)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Loads the editable site values from two programs: the callsign, locator, email password and
    ''' accounts come from Paclink, and the Winlink password and base callsign from RMS Packet. A
    ''' missing key gives the default passed to GetString, such as "MYCALL" for the callsign or
    ''' "Unknown" for the email password. Sitedata fields not read here keep their values.
    ''' </summary>
    Sub ReadCurrentSettings()
        Dim objIniFilePaclink As IniFile
        Dim objIniFileRMSPacket As IniFile
        Dim strINIFilename As String
        Dim strAccountsList As String
        Dim strCallsign As String
        Dim strLocator As String
        Dim strRMSBaseCallsign As String
        Dim strWinlinkPassword As String
        Dim strEmailPassword As String

        strINIFilename = ProgramPaths.Paclink & "\" & ProgramPaths.IniPaclink
        objIniFilePaclink = New IniFile(strINIFilename)

        strCallsign = objIniFilePaclink.GetString("Properties", "Site Callsign", "MYCALL")
        strLocator = objIniFilePaclink.GetString("Properties", "Grid Square", "")
        strEmailPassword = objIniFilePaclink.GetString("Properties", "EMail Password", "Unknown")
        strAccountsList = objIniFilePaclink.GetString("Properties", "Account Names", "")

        Sitedata.Callsign = strCallsign
        Sitedata.Locator = strLocator
        Sitedata.EmailPassword = strEmailPassword
        Sitedata.AccountsList = strAccountsList

        ' The second source is the RMS Packet INI file, under its own section name "Site
        ' Properties".
        strINIFilename = ProgramPaths.RMSPacket & "\" & ProgramPaths.IniRMSPacket
        objIniFileRMSPacket = New IniFile(strINIFilename)

        strWinlinkPassword = objIniFileRMSPacket.GetString("Site Properties", "Password", "")
        strRMSBaseCallsign = objIniFileRMSPacket.GetString("Site Properties", "Base Callsign", "")

        Sitedata.WinlinkPassword = strWinlinkPassword
        Sitedata.RMSBaseCallsign = strRMSBaseCallsign

    End Sub

    ''' <summary>
    ''' Refreshes only the account list, leaving the other Sitedata fields as they are.
    ''' </summary>
    Sub ReadPaclinkAccountList()
        Dim objIniFilePaclink As IniFile
        Dim strINIFilename As String
        Dim strAccountsList As String

        strINIFilename = ProgramPaths.Paclink & "\" & ProgramPaths.IniPaclink
        objIniFilePaclink = New IniFile(strINIFilename)
        strAccountsList = objIniFilePaclink.GetString("Properties", "Account Names", "")

        Sitedata.AccountsList = strAccountsList

    End Sub

    ''' <summary>
    ''' Copies the read values into the form; the account list is not shown here.
    ''' </summary>
    Sub DisplayCurrentSettings()
        frmMain.ToolStripStatusLabel3.Text = "Settings read from Paclink and RMSPacket INI files."
        frmMain.txtCallsign.Text = Sitedata.Callsign
        frmMain.txtLocator.Text = Sitedata.Locator
        frmMain.txtWinlinkPW.Text = Sitedata.WinlinkPassword
        frmMain.txtRMSBaseCallsign.Text = Sitedata.RMSBaseCallsign
        frmMain.txtEmailPW.Text = Sitedata.EmailPassword

    End Sub

    Sub CALLANIAScheduler(ByVal strfilename As String)

    End Sub

    ''' <summary>
    ''' Opens the Paclink INI before the backup, the reverse of AGWDigi. The AGW connection is fixed
    ''' to Localhost, port 8000 and the agwpe folder under the root, where the path keeps a trailing
    ''' backslash.
    ''' </summary>
    Sub Paclink(ByVal strfilename As String)

        INI_start(strfilename)
        If (blnSimulate = False) Then
            backup_file(strfilename)
        End If

        UpdateSimulateINI("Properties", "ServiceCodes", "PUBLIC")
        UpdateSimulateINI("Properties", "Site Callsign", Sitedata.Callsign)
        UpdateSimulateINI("Properties", "Grid Square", Sitedata.Locator)
        UpdateSimulateINI("Properties", "Enable Radar", "True")
        ' UpdateSimulateINI masks this value and the EMail Password in the log, because both keys
        ' contain "Password".
        UpdateSimulateINI("Properties", "Secure Login Password", Sitedata.WinlinkPassword)
        UpdateSimulateINI("Properties", "Validate Link", "True")
        UpdateSimulateINI("Properties", "EMail Password", Sitedata.EmailPassword)
        UpdateSimulateINI("Properties", "Account Names", Sitedata.AccountsList)
        UpdateSimulateINI("Paclink", "AGW Location", "1")
        UpdateSimulateINI("Paclink", "AGW Port", "8000")
        UpdateSimulateINI("Paclink", "AGW Path", strCALLANIA_SW_Root & "\agwpe\")
        UpdateSimulateINI("Paclink", "AGW Host", "Localhost")
        UpdateSimulateINI("Paclink", "AGW User Id", "")
        UpdateSimulateINI("Paclink", "AGW Password", "")
        ' Only the Paclink and RMSRelayPaclink modes touch Use RMS Relay; in every other mode the
        ' existing values stay as they are. RMS Relay IP Path is written only in the combined
        ' relay mode.
        Select Case Sitedata.StartupMode
            Case C_MODE_PACLINK
                UpdateSimulateINI("Properties", "Use RMS Relay", "False")
            Case C_MODE_RMSRELAYPACLINK
                UpdateSimulateINI("Properties", "Use RMS Relay", "True")
                UpdateSimulateINI("Properties", "RMS Relay IP Path", "localhost")

            Case Else

        End Select

    End Sub

    ''' <summary>
    ''' Uses the callsign as the POP3 user name. The email password passes through Crypt.Crypt with
    ''' a fixed key, so the INI holds the returned value rather than the password as typed.
    ''' </summary>
    Sub PopAlert(ByVal strfilename As String)
        '--- Create the Pop Alert config INI file

        INI_start(strfilename)
        If (blnSimulate = False) Then
            backup_file(strfilename)
        End If

        UpdateSimulateINI("POP3", "Username", Sitedata.Callsign)
        UpdateSimulateINI("POP3", "Password", Crypt.Crypt(Sitedata.EmailPassword, "ENCRYPTION_KEY_PLACEHOLDER"))

    End Sub

    ''' <summary>
    ''' Writes the site, port 1 and TNC sections, then builds three station texts from the mode,
    ''' team, exercise, location and packet figures. The Additional Info text is not cut; the Beacon
    ''' Text has the locator in brackets and is not cut; the Sign On text is cut to 80 characters.
    ''' </summary>
    Sub RMSPacket(ByVal strFilename As String)

        '--- Define beacon text & sign on message (Max size = 80 chars)

        Dim strTmpText As String = ""

        INI_start(strFilename)
        If (blnSimulate = False) Then
            backup_file(strFilename)
        End If

        UpdateSimulateINI("Site Properties", "Base Callsign", Sitedata.RMSBaseCallsign)
        UpdateSimulateINI("Site Properties", "Default Grid Square", Sitedata.Locator)

        UpdateSimulateINI("Port 1 Properties", "Power", CStr(PHGData.WL_Power))
        UpdateSimulateINI("Port 1 Properties", "Antenna Height", CStr(PHGData.WL_Height))
        UpdateSimulateINI("Port 1 Properties", "Antenna Direction", PHGData.WL_Direction)
        UpdateSimulateINI("Port 1 Properties", "Antenna Gain", CStr(PHGData.WL_Gain))

        UpdateSimulateINI("Port 1 Properties", "Max Streams", CStr(Packetdata.MaxStreams))
        UpdateSimulateINI("Port 1 Properties", "Packet Length", CStr(Packetdata.PacketLength))
        UpdateSimulateINI("Port 1 Properties", "Max Outstanding Frames", CStr(Packetdata.MaxFrames))
        ' SSID -10 serves as both the port callsign and the AGW call sign, apart from the -12 that
        ' AGWDigi uses.
        UpdateSimulateINI("Port 1 Properties", "Callsign", Sitedata.Callsign + "-10")           'MultiPSK V3
        UpdateSimulateINI("Port 1 Properties", "Port Enabled", "True")                          'MultiPSK V3
        UpdateSimulateINI("Port 1 Properties", "Frequency", "144850000")

        UpdateSimulateINI("TNC Properties", "AGW Call sign", Sitedata.Callsign + "-10")         'This is also the RMS Packet callsign ..
        UpdateSimulateINI("TNC Properties", "TNC Type", "AGWPE")                                'MultiPSK V3
        UpdateSimulateINI("TNC Properties", "Grid Square", Sitedata.Locator)                    'MultiPSK V3
        UpdateSimulateINI("TNC Properties", "Serial Port", "")                                  'MultiPSK V3
        UpdateSimulateINI("TNC Properties", "Serial Baud Rate", "")                             'MultiPSK V3
        UpdateSimulateINI("TNC Properties", "TNC Config File", "")                              'MultiPSK V3
        UpdateSimulateINI("TNC Properties", "AGW IP Address", "localhost")                      'MultiPSK V3
        UpdateSimulateINI("TNC Properties", "AGW IP Port", "8000")                              'MultiPSK V3
        UpdateSimulateINI("TNC Properties", "AGW ID", "")                                       'MultiPSK V3
        UpdateSimulateINI("TNC Properties", "AGW Password", "")                                'MultiPSK V3
        UpdateSimulateINI("TNC Properties", "AGW Remote", "False")                             'MultiPSK V3
        UpdateSimulateINI("TNC Properties", "AGW Path", strCALLANIA_SW_Root & "\agwpe\")          'MultiPSK V3

        UpdateSimulateINI("Site Properties", "ARES Station", "False")

        UpdateSimulateINI("Site Properties", "Use AGWPE", "True")
        UpdateSimulateINI("Site Properties", "Update Notify", "True")

        '--Create the beacon and message strings for the RMS MultiPSK site config file ---

        '--- Beacon text (Max 80 chars)

        'MultiPSK 1.5 legacy format

        '--- Start "Welkom"
        If (Sitedata.StartupMode = C_MODE_RMSRELAY) Then
            ' In RMSRelay mode the operating mode picks the wording. A value outside 1 to 3
            ' matches no case and leaves strTmpText at its initial "". Every other startup mode,
            ' RMSRelayPaclink included, gets the plain "Winlink RMS ".
            Select Case Sitedata.intOperatingMode
                Case 1
                    strTmpText = " Winlink RMS Relay-Normal "
                Case 2
                    strTmpText = " Winlink RMS Relay-Radio "
                Case 3
                    strTmpText = " Winlink RMS Relay-Hold "
            End Select
        Else
            strTmpText = "Winlink RMS "
        End If

        ' Each optional part is appended only when it is not empty, with ", " in front of it.
        If (Sitedata.CALLANIATeam <> "") Then
            strTmpText += ", " & Sitedata.CALLANIATeam
        End If
        If (Sitedata.Exercise <> "") Then
            strTmpText += ", Exercise: " & Sitedata.Exercise
        End If
        If (Sitedata.Location <> "") Then
            strTmpText += ", Location: " & Sitedata.Location
        End If

        'Create the first part of the station info: PHG data + packet settings
        strTmpText = strTmpText & "," & PHGData.PHGText & ",PL:" & CStr(Packetdata.PacketLength) & ",MF:" & CStr(Packetdata.MaxFrames) & ",MS:" & CStr(Packetdata.MaxStreams)
        ' Example: in RMSPacket mode with only Exercise "X1" set, PHGText "PHG5130" and PL 128, MF
        ' 4, MS 2, the value is "Winlink RMS , Exercise: X1,PHG5130,PL:128,MF:4,MS:2". No length
        ' limit is applied to it.
        UpdateSimulateINI("Site Properties", "Additional Info", strTmpText)

        '--- Create the MuliPSK 3.0 beacon text ---
        UpdateSimulateINI("Port 1 Properties", "Enable Beacon", "TRUE")

        '--- Start Multi V3.0 Winlink RMS Relay ---
        If (Sitedata.StartupMode = C_MODE_RMSRELAY) Then
            ' If the operating mode is outside 1 to 3, no case matches and strTmpText still holds
            ' the Additional Info text, which then gets the suffixes below.
            Select Case Sitedata.intOperatingMode
                Case 1
                    strTmpText = "[" & Sitedata.Locator & "] " & PHGData.PHGText & " " & Sitedata.Callsign & "-10 Winlink RMS Relay-Normal "
                Case 2
                    strTmpText = "[" & Sitedata.Locator & "] " & PHGData.PHGText & " " & Sitedata.Callsign & "-10 Winlink RMS Relay-Radio "
                Case 3
                    strTmpText = "[" & Sitedata.Locator & "] " & PHGData.PHGText & " " & Sitedata.Callsign & "-10 Winlink RMS Relay-Hold "

            End Select
        Else
            ' Example: locator "AB12CD", PHGText "PHG5130" and callsign "MYCALL" give "[AB12CD]
            ' PHG5130 MYCALL-10 Winlink RMS " before the optional parts.
            strTmpText = "[" & Sitedata.Locator & "] " & PHGData.PHGText & " " & Sitedata.Callsign & "-10 Winlink RMS "

        End If

        If (Sitedata.CALLANIATeam <> "") Then
            strTmpText += ", " & Sitedata.CALLANIATeam
        End If
        If (Sitedata.Exercise <> "") Then
            strTmpText += ", Oef: " & Sitedata.Exercise
        End If
        If (Sitedata.Location <> "") Then
            strTmpText += ", Loc: " & Sitedata.Location
        End If

        ' Unlike the Sign On text below, the packet figures here are joined without a space after
        ' each comma.
        strTmpText = strTmpText & ",PL:" & CStr(Packetdata.PacketLength) & ",MF:" & CStr(Packetdata.MaxFrames) & ",MS:" & CStr(Packetdata.MaxStreams)

        UpdateSimulateINI("Port 1 Properties", "Beacon Text", strTmpText)
        UpdateSimulateINI("Port 1 Properties", "Beacon Destination", "WL2KUSERS")
        UpdateSimulateINI("Port 1 Properties", "Beacon Path", "CALLANIA")
        UpdateSimulateINI("Port 1 Properties", "Beacon Interval", "30")

        '--- Create the MultiPSK V3 Sign On text ---

        '--- Start "Welkom"
        If (Sitedata.StartupMode = C_MODE_RMSRELAY) Then
            Select Case Sitedata.intOperatingMode
                Case 1
                    ' The sign-on texts carry the -10 callsign and the same Normal, Radio and Hold
                    ' wording as the beacon, and in RMSRelay mode an operating mode outside 1 to 3
                    ' again leaves strTmpText unchanged.
                    strTmpText = " Welkom, RMS " & Sitedata.Callsign & "-10 Relay-Normal "
                Case 2
                    strTmpText = " Welkom, RMS " & Sitedata.Callsign & "-10 Relay-Radio "
                Case 3
                    strTmpText = " Welkom, RMS " & Sitedata.Callsign & "-10 Relay-Hold "
            End Select
        Else
            strTmpText = "Welkom, RMS " & Sitedata.Callsign & "-10 "
        End If
        If (Sitedata.CALLANIATeam <> "") Then
            strTmpText += ", " & Sitedata.CALLANIATeam
        End If
        If (Sitedata.Exercise <> "") Then
            strTmpText += ", Oef: " & Sitedata.Exercise
        End If
        If (Sitedata.Location <> "") Then
            strTmpText += ", Loc: " & Sitedata.Location
        End If

        ' Here a space follows each comma, so this text grows faster than the beacon text and is
        ' the one that is cut.
        strTmpText = strTmpText & ", PL:" & CStr(Packetdata.PacketLength) & ", MF:" & CStr(Packetdata.MaxFrames) & ", MS:" & CStr(Packetdata.MaxStreams)

        ' Example: a 95-character text keeps its first 79 characters and gets ">", which gives
        ' exactly 80. A text of exactly 80 is left unchanged.
        If (Len(strTmpText) > 80) Then
            ' Limit length of the station description to 80 chars
            strTmpText = Left(strTmpText, 79)
            strTmpText = strTmpText & ">"
        End If
        UpdateSimulateINI("Port 1 Properties", "Sign On", strTmpText)

        ' The password is masked in the log, because its key contains "Password".
        UpdateSimulateINI("Site Properties", "Password", Sitedata.WinlinkPassword)

    End Sub

    ''' <summary>
    ''' Waits for interval milliseconds in a busy loop. DoEvents handles pending window messages on
    ''' each pass, so other UI event handlers can run during the wait. Zero or a negative value
    ''' returns at once.
    ''' </summary>
    Sub wait(ByVal interval As Integer)
        Dim sw As New Stopwatch
        sw.Start()
        Do While sw.ElapsedMilliseconds < interval
            ' Allows UI to remain responsive
            Application.DoEvents()
        Loop
        sw.Stop()
    End Sub

    ''' <summary>
    ''' Opens RMS Packet.ini under strCALLANIA_SW_Root, not the path from ProgramPaths, and replaces
    ''' objIniFile. Anything written after this call goes to that file. No backup is taken here.
    ''' </summary>
    Sub RMSPacket_Relay(ByVal blnOn As Boolean)

        INI_start(strCALLANIA_SW_Root & "\RMS Packet\RMS Packet.ini")
        Dim strNewValue As String
        If (blnOn) Then strNewValue = "True" Else strNewValue = "False"
        UpdateSimulateINI("Site Properties", "Use RMS Relay", strNewValue)

        'always write this value - needed for local parameter/setting checks
        UpdateSimulateINI("Site Properties", "RMS Relay", "localhost")

    End Sub

    ''' <summary>
    ''' CStr turns the Boolean into "True" or "False" and the operating mode into its digits, for
    ''' example 2 into "2".
    ''' </summary>
    Sub RMSRelay(ByVal strFilename As String)
        '--- Update the RMS relay INI file
        INI_start(strFilename)
        If (blnSimulate = False) Then
            backup_file(strFilename)
        End If

        UpdateSimulateINI("Properties", "Base Callsign", Sitedata.RMSBaseCallsign)
        UpdateSimulateINI("Properties", "Site Callsign", Sitedata.Callsign)
        UpdateSimulateINI("Properties", "Grid Square", Sitedata.Locator)
        UpdateSimulateINI("Properties", "Password", Sitedata.WinlinkPassword)
        UpdateSimulateINI("Properties", "Enable HF Forwarding", CStr(Sitedata.blnHFForwarding))
        UpdateSimulateINI("Properties", "OperatingMode", CStr(Sitedata.intOperatingMode))

        'Enforce Update Notification on
        UpdateSimulateINI("Properties", "Update Notify", "True")

    End Sub

    ''' <summary>
    ''' Every UpdateSimulateINI call that follows goes to this file until the next INI_start.
    ''' </summary>
    Sub INI_start(ByVal strFilename As String)
        'Initialize the INI file object, and store the filename.
        '--- BEGIN MAIN PROCEDURE --------------------------
        objIniFile = New IniFile(strFilename)

    End Sub

    ''' <summary>
    ''' Checks or writes one key in the file last opened by INI_start and records the step in
    ''' strLogging; the mode follows blnSimulate.
    ''' </summary>
    Sub UpdateSimulateINI _
            (
            ByVal strINISection As String,
            ByVal strINIKey As String,
            ByVal strINIValue As String
            )
        'Check and optionally Update a single ini line of a INI file section.

        Dim strCurrentValue As String
        ' The Text compare ignores case, so any key with "password" in it, such as "AGW Password"
        ' or "Secure Login Password", is logged as asterisks.
        Dim blnHideValue As Boolean = (InStr(strINIKey, "Password", CompareMethod.Text) > 0)
        Dim strLogValue As String = strINIValue
        If (blnHideValue) Then strLogValue = "********"

        If (blnSimulate) Then
            strLogging = strLogging & "  check " & strINIKey & " to " & strLogValue & vbCrLf
            ' Because the default is "", a missing key counts as equal to an empty target value
            ' and is not reported.
            strCurrentValue = objIniFile.GetString _
            (
            strINISection,
            strINIKey,
            ""
            )

            ' A match adds nothing beyond the "check" line.
            If strCurrentValue = strINIValue Then
            Else
                If (blnHideValue) Then
                    strLogging = strLogging & "  *** not equal: " & "********" & vbCrLf
                Else
                    strLogging = strLogging & "  *** not equal: " & strCurrentValue & vbCrLf
                End If
            End If
        Else
            ' A real run writes without comparing first, so unchanged values are rewritten as
            ' well.
            strLogging = strLogging & "  Set " & strINIKey & " to " & strLogValue & vbCrLf
            objIniFile.WriteString _
            (
            strINISection,
            strINIKey,
            strINIValue
            )

        End If

    End Sub

    Sub agwpe(ByVal strFilename As String)

    End Sub

    ''' <summary>
    ''' AGWDigi takes its backup before INI_start, so a new INI object is opened only after the old
    ''' file has been copied. The digipeater call is the callsign with SSID -12, plus the alias
    ''' CALLANIA. BEACON.TXT is written separately below.
    ''' </summary>
    Sub AGWDigi(ByVal strFilename As String)

        ' The backup is taken only on real runs, before INI_start opens the file.
        If (blnSimulate = False) Then
            backup_file(strFilename)
        End If

        INI_start(strFilename)
        ' The beacon file named in BTEXTFILE is a bare name; its content comes from
        ' SchrijfBeaconTXTFile below.
        UpdateSimulateINI("PACKET", "NODIGICALLS", "TEST,NOCALL")
        UpdateSimulateINI("PACKET", "BEACONEVERY", "1800")
        UpdateSimulateINI("PACKET", "BTEXTFILE", "BEACON.TXT")
        UpdateSimulateINI("PACKET", "MYCALL", Sitedata.Callsign & "-12,CALLANIA")

        ' The beacon file path is built from the root, not from ProgramPaths.AGWDigi.
        SchrijfBeaconTXTFile(strCALLANIA_SW_Root & "\agwdigi\BEACON.TXT")

    End Sub

    ''' <summary>
    ''' Changes only MYCALL and two colour values under one HKEY_CURRENT_USER key. Registry.SetValue
    ''' stores the Integer values as DWORD. A simulate run compares MYCALL and MONITORMYCOLOR.
    ''' </summary>
    Sub AGWMonitor()
        'change-history
        'v1.3.1.0 > don't change all AGWM setting, just set mycallsign and AGWM background color
        Dim intMonitorMyColor As Integer = 255      '255= hex ff = red text color
        Dim intMonitorHeadingColor As Integer = &HFF0000    '16711680 = dark blue heading text 

        Dim strvalue As String

        If (blnSimulate) Then
            strLogging = strLogging & "  check registry key " & "HKEY_CURRENT_USER\Software\AGWMonitor\AGWMonitor\SETTINGS" & " : " & "MYCALL" & " to " & Sitedata.Callsign & vbCrLf
            ' GetValue returns an Object, and the "" default applies when the value name does not
            ' exist. Assigning it to a String converts it.
            strvalue = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\AGWMonitor\AGWMonitor\SETTINGS", "MYCALL", "")
            If (strvalue = Sitedata.Callsign) Then
            Else
                strLogging = strLogging & "  *** not equal: " & strvalue & vbCrLf
            End If

            strLogging = strLogging & "  check registry key " & "HKEY_CURRENT_USER\Software\AGWMonitor\AGWMonitor\SETTINGS" & " : " & "MONITORMYCOLOR" & " to " & intMonitorMyColor & vbCrLf
            strvalue = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\AGWMonitor\AGWMonitor\SETTINGS", "MONITORMYCOLOR", "")
            ' The stored DWORD comes back as an Integer that converts to "255", so it is compared
            ' with the string form of intMonitorMyColor.
            If (strvalue = CStr(intMonitorMyColor)) Then
            Else
                strLogging = strLogging & "  *** not equal : " & strvalue & vbCrLf
            End If

        Else

            strLogging = strLogging & "  set registry key " & "HKEY_CURRENT_USER\Software\AGWMonitor\AGWMonitor\SETTINGS" & " : " & "MYCALL" & " to " & Sitedata.Callsign & vbCrLf
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\AGWMonitor\AGWMonitor\SETTINGS", "MYCALL", Sitedata.Callsign)
            strLogging = strLogging & "  set registry key " & "HKEY_CURRENT_USER\Software\AGWMonitor\AGWMonitor\SETTINGS" & " : " & "MONITORMYCOLOR" & " to " & intMonitorMyColor & vbCrLf
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\AGWMonitor\AGWMonitor\SETTINGS", "MONITORMYCOLOR", intMonitorMyColor)
            strLogging = strLogging & "  set registry key " & "HKEY_CURRENT_USER\Software\AGWMonitor\AGWMonitor\SETTINGS" & " : " & "MONITORHEADCOLOR" & " to " & intMonitorHeadingColor & vbCrLf
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\AGWMonitor\AGWMonitor\SETTINGS", "MONITORHEADCOLOR", intMonitorHeadingColor)

        End If
    End Sub

    ''' <summary>
    ''' Builds a one-line digipeater beacon. Example: locator "AB12CD", PHGText "PHG5130", callsign
    ''' "MYCALL" and mode RMSPacket give "[AB12CD] PHG5130 digipeater MYCALL-12 colocated with RMS
    ''' Packet". A simulate run compares that line with the first line of the file, and a real run
    ''' replaces the file.
    ''' </summary>
    Sub SchrijfBeaconTXTFile(ByVal strFilename As String)
        'Beacon tekst voorbeeld:
        '[JO21DH] +31Pw10H9Rota noodstation k-omroeper HFD 0,0 MHz-packet

        Dim strTXTdata As String = ""
        Dim strReadLine As String
        Dim objFileStream As System.IO.FileStream
        Dim objStreamWriter As System.IO.StreamWriter
        Dim objStreamReader As System.IO.StreamReader

        strTXTdata = "[" & Sitedata.Locator & "] " & PHGData.PHGText & " digipeater " & Sitedata.Callsign + "-12 "

        '--- Startup mode
        Select Case Sitedata.StartupMode
            Case C_MODE_PACLINK
                strTXTdata += "colocated with Paclink"
            Case C_MODE_RMSPACKET
                strTXTdata += "colocated with RMS Packet"
            Case C_MODE_RMSRELAY
                strTXTdata += "colocated with RMS Relay"
            Case C_MODE_PACLINK_SCHEDULER
                strTXTdata += "colocated with Paclink"
            Case C_MODE_RMSRELAYPACLINK
                strTXTdata += "colocated with RMS Relay"

            ' After the message box, the text is still used without a suffix, ending in "-12 ".
            Case Else
                MsgBox("Foute keuze voor Winlink startup mode", MsgBoxStyle.Critical)
        End Select

        If (blnSimulate) Then
            'read the existing .txt file

            Try
                'Open the file
                objFileStream = New IO.FileStream(strFilename, IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.None)
                'Attach a streamreader
                objStreamReader = New System.IO.StreamReader(objFileStream)
                'Read single line, no EOL!
                strReadLine = objStreamReader.ReadLine
                'Close the streamreader
                objStreamReader.Close()
                'close the stream and release the file lock
                objFileStream.Close()
            Catch ex As Exception
                ' Any failure to open or read, such as a missing file or one locked by
                ' FileShare.None, produces this marker, which is then reported as not equal.
                strReadLine = "N/A, file does not exist"
            End Try

            strLogging = strLogging & "  Read Beacon text file: " & vbCrLf
            strLogging = strLogging & "    : " & strReadLine & vbCrLf

            ' ReadLine drops the line break that WriteLine added, so an unchanged file compares
            ' equal.
            If (strReadLine = strTXTdata) Then
            Else
                strLogging = strLogging & " *** not equal: " & strReadLine & vbCrLf
            End If
        Else

            ' The backup has to come before the FileStream below, because FileMode.Create empties
            ' the file.
            backup_file(strFilename)

            'Create or open the file for writing.
            objFileStream = New IO.FileStream(strFilename, IO.FileMode.Create, IO.FileAccess.ReadWrite, IO.FileShare.None)

            'Attach a streamwriter
            objStreamWriter = New System.IO.StreamWriter(objFileStream)

            strLogging = strLogging & "  Write Beacon text file: " & vbCrLf
            strLogging = strLogging & "    : " & strTXTdata & vbCrLf

            objStreamWriter.WriteLine(strTXTdata)

            'Close the streamwriter
            objStreamWriter.Close()

            'close the stream and release the file lock
            objFileStream.Close()
        End If
    End Sub

    ''' <summary>
    ''' Writes the scheduler INI file as three copies of the Notepad path followed by an ##EOF##
    ''' line. FileMode.Create replaces any existing file, and there is neither a backup nor a
    ''' compare branch. WinlinkConfigFiles calls it only on real runs. Only a header line goes to
    ''' the log.
    ''' </summary>
    Sub SchrijfBrarevelINIFile(ByVal strFilename As String)
        Dim strTextLine As String = ""
        Dim strINIdata As String
        Dim fls As System.IO.FileStream
        Dim swr As System.IO.StreamWriter

        strTextLine = "C:\windows\system32\notepad.exe"

        'Open the file for writing.
        fls = New IO.FileStream(strFilename, IO.FileMode.Create, IO.FileAccess.ReadWrite, IO.FileShare.None)

        'Attach a streamwriter
        swr = New System.IO.StreamWriter(fls)

        strLogging = strLogging & "  Write CALLANIA Paclink Scheduler INI file: " & vbCrLf

        strINIdata = strTextLine & vbCrLf
        strINIdata = strINIdata & strTextLine & vbCrLf
        strINIdata = strINIdata & strTextLine & vbCrLf
        strINIdata = strINIdata & "##EOF##" & vbCrLf
        ' strINIdata already ends with vbCrLf, and WriteLine adds another line break, so the file
        ' ends with an empty line.
        swr.WriteLine(strINIdata)

        'Close the streamwriter
        swr.Close()

        'close the stream and release the file lock
        fls.Close()

    End Sub

    ''' <summary>
    ''' The name is the prefix, an underscore, an eight-digit date, an underscore and a six-digit
    ''' 24-hour time. Two calls with the same prefix in the same second get the same name, and
    ''' FileMode.Create overwrites the first file.
    ''' </summary>
    Sub WriteLogFile _
            (
            ByVal strFileNamePrefix As String,
            ByVal strLogdata As String
            )
        ' Writes the logging to a textfile.
        Dim strLogFileName As String
        Dim fls As System.IO.FileStream
        Dim swr As System.IO.StreamWriter
        Dim dt As Date = Now

        strLogFileName = cThisApp.strLogFolder & "\" & strFileNamePrefix & "_" & dt.ToString("yyyyMMdd_HHmmss") & ".txt"

        'Open the file for writing.
        fls = New IO.FileStream(strLogFileName, IO.FileMode.Create, IO.FileAccess.ReadWrite, IO.FileShare.None)

        'Attach a streamwriter
        swr = New System.IO.StreamWriter(fls)

        'Write the logdata to the file
        swr.WriteLine(strLogdata)

        'Close the streamwriter
        swr.Close()

        'close the stream and release the file lock
        fls.Close()

        ' Set only after both streams have closed, so an exception above leaves the previous log
        ' path in place.
        strLoggingFile = strLogFileName

    End Sub

    Sub display_loggingfile()
        'Open the logging in a separate window

        Dim Proc As New Process
        Proc.StartInfo.FileName = "notepad.exe"
        ' The quotes keep a path that contains spaces as one argument for Notepad.
        Proc.StartInfo.Arguments = """" & strLoggingFile & """"
        Proc.Start()
    End Sub


End Module
