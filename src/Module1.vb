''' <summary>
''' Holds the application's shared state and the startup and configuration logic for a Windows Forms
''' tool that sets up a group of external programs. init_app builds the cThisApp paths under the
''' all-users application-data parent folder, creates the missing folders, prepares frmMain
''' controls, and derives each program folder from a registry install root. It then loads the INI
''' through IniReadConfig, which calls configList, which calls IniReadConfigSettings, and finally
''' checks the folders and starts the update timer. IniReadConfigSettings and IniWrite share one
''' section scheme: the current configuration name plus a suffix such as "_Settings" or "_PHG_Data",
''' so each named configuration owns its own group of sections. strLastConfig makes
''' IniReadConfigSettings skip a reload when the selected name has not changed, so init_app clears
''' it before the first read.
''' </summary>
Module Module1
    ''' <summary>
    ''' Shared count and comma-free holder for the tactical account list; no code in this module
    ''' writes it.
    ''' </summary>
    Public TacticalAccounts As TacticalAccounts_struct
    Structure TacticalAccounts_struct
        Dim numAccounts As Integer
        Dim strAccountList As String
    End Structure
    ''' <summary>
    ''' Filled once by init_app; every path in it is built with "\" joins and carries no trailing
    ''' separator.
    ''' </summary>
    Structure ThisApp
        Dim strTitle As String
        Dim strAppDataPath As String
        Dim strIniFilePath As String
        Dim strBackupFolder As String
        Dim strLogFolder As String
        Dim strCompany As String
        Dim strApplication As String
    End Structure
    Structure WinlinkMode_Type
        Dim aaa As String
        Dim bbb As Long
    End Structure
    Private testStruct As WinlinkMode_Type
    Public cThisApp As ThisApp
    Public Language As clsLanguage 'language selection for user interface

    ''' <summary>
    ''' Drives ckbShowPasswords; init_app resets it to False on every start.
    ''' </summary>
    Public blnShowPasswords As Boolean
    Public blnProgramsStopped As Boolean
    Public strMessageFirstStopAllPrograms As String
    ''' <summary>
    ''' Sets AppPath and DownloadURL before calling Process, so the update object has both values
    ''' when Process runs.
    ''' </summary>
    Sub check4update()
        Dim clsUpdate As New clsUpdate
        With clsUpdate

            .AppPath = Application.ExecutablePath
            'Set download URL
            'a non-empty beta environment variable switches to the beta download location
            'to switch back to the production version remove the environment variable
            Dim beta As String
            beta = Environment.GetEnvironmentVariable("EXAMPLEVENDOR_DWC_BETA")
            ' GetEnvironmentVariable returns Nothing for an unset variable, and in VB Nothing = ""
            ' is True, so both an unset and an empty variable choose the production location.
            If (beta = "") Then
                .DownloadURL = "http://updates.example/downloads"
            Else
                .DownloadURL = "http://updates.example/downloads/beta"
            End If

            .Process()

        End With

    End Sub
    ''' <summary>
    ''' The framework's AllUsersApplicationData path ends in a version folder, e.g.
    ''' "...\Company\Product\&lt;version&gt;"; cutting at the last separator gives
    ''' "...\Company\Product", so the INI, backups and logs are shared by every version of the
    ''' program.
    ''' </summary>
    Function getAppDataPath() As String
        Dim appdata As String
        appdata = My.Computer.FileSystem.SpecialDirectories.AllUsersApplicationData
        appdata = appdata.Substring(0, appdata.LastIndexOf(System.IO.Path.DirectorySeparatorChar))
        Return appdata
    End Function
    Sub init_app()

        ' The title has the form "Name Vx.y.z.w" and is reused as the status-bar text and as the
        ' caption of message boxes.
        cThisApp.strTitle = Application.ProductName + " V" + Application.ProductVersion
        cThisApp.strCompany = "ExampleVendor"
        cThisApp.strApplication = Application.ProductName
        frmMain.ToolStripStatusLabel1.Text = cThisApp.strTitle

        cThisApp.strAppDataPath = getAppDataPath()
        Debug.Print("Path Common ApplicationData= " + cThisApp.strAppDataPath)
        If Not System.IO.Directory.Exists(cThisApp.strAppDataPath) Then
            Debug.Print("App data folder not found (" + cThisApp.strAppDataPath + ").")
            System.IO.Directory.CreateDirectory(cThisApp.strAppDataPath)
        End If


        ' The INI file sits directly in the app data folder and is named after the product, e.g.
        ' "...\Product\Product.ini".
        cThisApp.strIniFilePath = cThisApp.strAppDataPath + "\" + Application.ProductName + ".ini"
        Debug.Print("Path INI file = " + cThisApp.strIniFilePath)

        ' backup_file writes its copies here and re-creates this folder itself if it is removed
        ' later.
        cThisApp.strBackupFolder = cThisApp.strAppDataPath + "\Backups"
        If Not System.IO.Directory.Exists(cThisApp.strBackupFolder) Then
            System.IO.Directory.CreateDirectory(cThisApp.strBackupFolder)
        End If

        cThisApp.strLogFolder = cThisApp.strAppDataPath + "\Logs"
        If Not System.IO.Directory.Exists(cThisApp.strLogFolder) Then
            System.IO.Directory.CreateDirectory(cThisApp.strLogFolder)
        End If


        ' Both flags start False on every launch; the update and start buttons stay disabled until
        ' other code enables them.
        blnShowPasswords = False
        blnProgramsStopped = False
        frmMain.btnUpdateConfig.Enabled = False
        frmMain.btnStartPrograms.Enabled = False

        frmMain.ckbShowPasswords.Checked = blnShowPasswords
        ' CheckOnClick lets each language menu item toggle its own check mark; Dutch starts
        ' checked, matching the Dutch label texts set below.
        frmMain.DutchToolStripMenuItem.CheckOnClick = True
        frmMain.EnglishToolStripMenuItem.CheckOnClick = True
        frmMain.DutchToolStripMenuItem.Checked = True
        frmMain.EnglishToolStripMenuItem.Checked = False

        Language = New clsLanguage

        frmMain.ToolStripStatusLabel2.Text = ""
        frmMain.ToolStripStatusLabel3.Text = ""
        ' These ranges must be set before IniReadConfigSettings assigns Value, because a
        ' NumericUpDown rejects a value outside Minimum..Maximum; the INI defaults 256, 3 and 4
        ' fit these ranges.
        frmMain.nudPacketLength.Minimum = 0
        frmMain.nudPacketLength.Maximum = 256
        frmMain.nudMaxStreams.Minimum = 0
        frmMain.nudMaxStreams.Maximum = 5
        frmMain.nudMaxFrames.Minimum = 0
        frmMain.nudMaxFrames.Maximum = 4


        ' The error box appears only when a root is found but its folder is missing; an empty root
        ' gives no message and makes the paths below "\agwpe", "\paclink" and so on, relative to
        ' the current drive root.
        strCALLANIA_SW_Root = RegKeyValue("HKEY_LOCAL_MACHINE\SOFTWARE\CALLANIA\Winlink", "InstallPath")
        If strCALLANIA_SW_Root <> "" Then
            If Not My.Computer.FileSystem.DirectoryExists(strCALLANIA_SW_Root) Then
                MsgBox("CALLANIA Winlink software is not installed", MsgBoxStyle.Critical, cThisApp.strTitle + " Error")
            End If
        End If

        ProgramPaths.AGWPE = strCALLANIA_SW_Root + "\agwpe"
        ProgramPaths.AGWMonitor = strCALLANIA_SW_Root + "\AGWMonitor"
        ProgramPaths.AGWDigi = strCALLANIA_SW_Root + "\agwdigi"
        ProgramPaths.Paclink = strCALLANIA_SW_Root + "\paclink"
        ProgramPaths.RMSPacket = strCALLANIA_SW_Root + "\RMS Packet"
        ProgramPaths.RMSRelay = strCALLANIA_SW_Root + "\RMS Relay"
        ProgramPaths.PopAlert = strCALLANIA_SW_Root + "\PopAlert"

        ' These names are relative to each program folder and are joined to it with "\" in
        ' CheckFolders; the Paclink file lives in its bin subfolder.
        ProgramPaths.IniAGWPE = "agwpe.ini"
        ProgramPaths.IniAGWMonitor = "agwmonitor.ini"
        ProgramPaths.IniAGWDigi = "agwdigi.ini"
        ProgramPaths.IniPaclink = "bin\paclink.ini"
        ProgramPaths.IniRMSPacket = "RMS Packet.ini"
        ProgramPaths.IniRMSRelay = "RMS Relay.ini"
        ProgramPaths.IniPopAlert = "popalert.ini"

        frmMain.lblModifiedFilesHead.Text = "Aangepast worden:"
        frmMain.lblModifiedFilesList.Text = " - AGWDigi.ini en Beacon.txt" + ControlChars.CrLf + _
                                            " - AGWMonitor (registry)" + ControlChars.CrLf + _
                                            " - Paclink.ini" + ControlChars.CrLf + _
                                            " - RMS Packet" + ControlChars.CrLf + _
                                            " - RMS Relay" + ControlChars.CrLf + _
                                            " - PopAlert.ini"

        frmMain.btnShowLog.Enabled = False
        ' Clearing the last loaded name keeps IniReadConfigSettings, reached through IniReadConfig
        ' and configList, from skipping the first read.
        strLastConfig = ""
        Call IniReadConfig()

        ' intOperatingMode is set by IniReadConfigSettings, so this must follow IniReadConfig; a
        ' value outside 1 to 3 leaves all three radio buttons untouched.
        Select Case SiteData.intOperatingMode
            Case 1
                frmMain.rbtOpModeNormal.Checked = True
            Case 2
                frmMain.rbtOpModeRadioOnly.Checked = True
            Case 3
                frmMain.rbtOpModeHoldForInternet.Checked = True
        End Select


        Call GetTacticalAccountsList()
        Call DiscoverEmailClients()
        Call IniReadEmailClient()

        ' CheckFolders reads ProgramPaths, so it has to run after those paths are assigned above.
        Call CheckFolders()


        Dim tmr As Timer
        tmr = frmMain.tmrChkUpdate
        ' Interval is in milliseconds; enabling the timer starts it.
        tmr.Interval = 60000 '60 seconds
        tmr.Enabled = True


    End Sub
    ''' <summary>
    ''' Maps the platform and the major/minor version to a label, then appends ServicePack; e.g. NT
    ''' 5.1 with "Service Pack 3" gives "WinXP Service Pack 3", and an empty service pack leaves a
    ''' trailing space.
    ''' </summary>
    Function GetOSName() As String

        Dim strOSName As String = "Unknown"
        Select Case Environment.OSVersion.Platform
            Case PlatformID.Win32NT
                Select Case Environment.OSVersion.Version.Major
                    Case 3 'nt3.51
                        strOSName = "NT 3.51"
                    Case 4 'nt4
                        strOSName = "NT 4.0"
                    ' An NT 5.x or 6.x minor version not listed keeps the initial "Unknown".
                    Case 5
                        Select Case Environment.OSVersion.Version.Minor
                            Case 0 'Windows 2000
                                strOSName = "Win2000"
                            Case 1 'Windows XP
                                strOSName = "WinXP"
                            Case 2 'Windows 2003
                                strOSName = "Win2003"
                        End Select
                    Case 6
                        Select Case Environment.OSVersion.Version.Minor
                            Case 0
                                strOSName = "Vista/Win2008Server"
                            Case 1
                                strOSName = "Windows 7"
                            Case 2
                                strOSName = "Windows 8"
                        End Select
                    Case Else
                        strOSName = "Unknown"

                End Select
            ' Win9x releases share major 4 and differ only in minor: 0, 10 and 90.
            Case PlatformID.Win32Windows
                Select Case Environment.OSVersion.Version.Minor
                    Case 0
                        strOSName = "Win95"
                    Case 10
                        strOSName = "Win98"
                    Case 90
                        strOSName = "WinME"
                    Case Else
                        strOSName = "Unknown"
                End Select
            Case PlatformID.Win32S
                strOSName = "Win 3.1"
                ' Win32S returns here, so its name gets no service pack suffix.
                Return strOSName
            Case Else
                ' Other platforms fall back to the enum name, e.g. "Unix".
                strOSName = Environment.OSVersion.Platform.ToString()
        End Select

        strOSName = strOSName + " " + Environment.OSVersion.ServicePack

        Return strOSName

    End Function

    ''' <summary>
    ''' Only the four numeric parts reach the result; e.g. major 6, minor 1, build 7601 and revision
    ''' 0 give "6.1.7601.0".
    ''' </summary>
    Function GetOSVersion() As String

        Dim osv As String
        osv = Environment.OSVersion.VersionString

        Dim platid As Integer
        Select Case Environment.OSVersion.Platform
            Case PlatformID.Win32NT
                platid = 0
            Case PlatformID.Win32S
                platid = 1
            Case PlatformID.Win32Windows
                platid = 2
            Case PlatformID.WinCE
                platid = 3
            Case PlatformID.Unix
                platid = 4
            Case PlatformID.Xbox
                platid = 5
            Case PlatformID.MacOSX
                platid = 6
        End Select

        Dim vmajor As Integer
        vmajor = Environment.OSVersion.Version.Major

        Dim vminor As Integer
        vminor = Environment.OSVersion.Version.Minor

        Dim vbuild As Integer
        vbuild = Environment.OSVersion.Version.Build

        Dim vrevision As Integer
        vrevision = Environment.OSVersion.Version.Revision

        osv = vmajor & "." & vminor & "." & vbuild & "." & vrevision

        Return osv

    End Function

    ''' <summary>
    ''' For each of six program folders shows the path and colours its label: LightGreen when the
    ''' folder and its marker file both exist, Orange when only the folder exists, OrangeRed when
    ''' the folder is missing.
    ''' </summary>
    Sub CheckFolders()

        frmMain.lblFolderAGWPE.Text = ProgramPaths.AGWPE

        If My.Computer.FileSystem.DirectoryExists(ProgramPaths.AGWPE) Then
            If My.Computer.FileSystem.FileExists(ProgramPaths.AGWPE + "\" + ProgramPaths.IniAGWPE) Then
                frmMain.lblFolderAGWPE.BackColor = Color.LightGreen
            Else
                frmMain.lblFolderAGWPE.BackColor = Color.Orange
            End If
        Else
            frmMain.lblFolderAGWPE.BackColor = Color.OrangeRed
        End If

        frmMain.lblFolderAGWMonitor.Text = ProgramPaths.AGWMonitor

        If My.Computer.FileSystem.DirectoryExists(ProgramPaths.AGWMonitor) Then
            ' This entry tests for the executable rather than for IniAGWMonitor.
            If My.Computer.FileSystem.FileExists(ProgramPaths.AGWMonitor + "\agwmonitor.exe") Then
                frmMain.lblFolderAGWMonitor.BackColor = Color.LightGreen
            Else
                frmMain.lblFolderAGWMonitor.BackColor = Color.Orange
            End If
        Else
            frmMain.lblFolderAGWMonitor.BackColor = Color.OrangeRed
        End If

        frmMain.lblFolderAGWDigi.Text = ProgramPaths.AGWDigi

        If My.Computer.FileSystem.DirectoryExists(ProgramPaths.AGWDigi) Then
            If My.Computer.FileSystem.FileExists(ProgramPaths.AGWDigi + "\" + ProgramPaths.IniAGWDigi) Then
                frmMain.lblFolderAGWDigi.BackColor = Color.LightGreen
            Else
                frmMain.lblFolderAGWDigi.BackColor = Color.Orange
            End If
        Else
            frmMain.lblFolderAGWDigi.BackColor = Color.OrangeRed
        End If

        frmMain.lblFolderPaclink.Text = ProgramPaths.Paclink

        If My.Computer.FileSystem.DirectoryExists(ProgramPaths.Paclink) Then
            If My.Computer.FileSystem.FileExists(ProgramPaths.Paclink + "\" + ProgramPaths.IniPaclink) Then
                frmMain.lblFolderPaclink.BackColor = Color.LightGreen
            Else
                frmMain.lblFolderPaclink.BackColor = Color.Orange
            End If
        Else
            frmMain.lblFolderPaclink.BackColor = Color.OrangeRed
        End If

        frmMain.lblFolderRMSPacket.Text = ProgramPaths.RMSPacket

        If My.Computer.FileSystem.DirectoryExists(ProgramPaths.RMSPacket) Then
            If My.Computer.FileSystem.FileExists(ProgramPaths.RMSPacket + "\" + ProgramPaths.IniRMSPacket) Then
                frmMain.lblFolderRMSPacket.BackColor = Color.LightGreen
            Else
                frmMain.lblFolderRMSPacket.BackColor = Color.Orange
            End If
        Else
            frmMain.lblFolderRMSPacket.BackColor = Color.OrangeRed
        End If

        frmMain.lblFolderRMSRelay.Text = ProgramPaths.RMSRelay

        If My.Computer.FileSystem.DirectoryExists(ProgramPaths.RMSRelay) Then
            If My.Computer.FileSystem.FileExists(ProgramPaths.RMSRelay + "\" + ProgramPaths.IniRMSRelay) Then
                frmMain.lblFolderRMSRelay.BackColor = Color.LightGreen
            Else
                frmMain.lblFolderRMSRelay.BackColor = Color.Orange
            End If
        Else
            frmMain.lblFolderRMSRelay.BackColor = Color.OrangeRed
        End If

    End Sub

    ''' <summary>
    ''' Copies the file into the backup folder as
    ''' "DWC_&lt;yyyyMMdd&gt;_&lt;HHmmss&gt;_&lt;name&gt;", e.g. paclink.ini backed up at 14:05:09
    ''' becomes "DWC_&lt;date&gt;_140509_paclink.ini". CopyFile is called without overwrite, so the
    ''' target name must not exist yet, and the second-resolution stamp keeps the names of backups
    ''' taken in different seconds apart.
    ''' </summary>
    Sub backup_file(ByRef strFilename As String)

        Dim cbu_dir, cbu_file As String
        Dim cbu_time As Date
        cbu_dir = cThisApp.strBackupFolder
        If Not My.Computer.FileSystem.DirectoryExists(cbu_dir) Then
            My.Computer.FileSystem.CreateDirectory(cbu_dir)
        End If
        If (My.Computer.FileSystem.FileExists(strFilename)) Then
            Debug.Print("file " + strFilename + " bestaat")
            cbu_time = Now()
            cbu_file = cbu_dir + "\DWC_" + cbu_time.ToString("yyyyMMdd_HHmmss") + "_" + My.Computer.FileSystem.GetName(strFilename)
            Debug.Print("Backup file = " + cbu_file)
            My.Computer.FileSystem.CopyFile(strFilename, cbu_file)
        Else
            MsgBox("Failed to backup file" + ControlChars.CrLf + strFilename + ControlChars.CrLf + ControlChars.CrLf + _
                  "this can occur the first time you run this program", MsgBoxStyle.Information, cThisApp.strTitle)
        End If

    End Sub

    ''' <summary>
    ''' Splits strConfigList on commas into ComboBox1 without trimming, so "A, B" adds "A" and " B";
    ''' an empty list still yields one empty item, because Split returns a single empty element. It
    ''' then shows strConfigDefault and loads that configuration's settings.
    ''' </summary>
    Sub configList()
        Dim mytext As String
        Dim mylist() As String
        Dim intCnt As Integer
        mytext = strConfigList
        mylist = Split(mytext, ",")
        frmMain.ComboBox1.Items.Clear()
        For intCnt = 0 To UBound(mylist)
            frmMain.ComboBox1.Items.Add(mylist(intCnt))
        Next
        frmMain.ComboBox1.Text = strConfigDefault

        IniReadConfigSettings()
    End Sub

    Sub IniReadConfig()
        Dim myINI As New IniFile(cThisApp.strIniFilePath)
        ' Both keys fall back to "Default", so a missing INI gives a single configuration named
        ' "Default".
        strConfigDefault = myINI.GetString("Configurations", "Default", "Default")
        strConfigList = myINI.GetString("Configurations", "ConfigList", "Default")
        Call configList()

    End Sub

    Sub IniReadConfigSettings()

        Dim strSection As String
        Dim myINI As New IniFile(cThisApp.strIniFilePath)

        ' Re-reading is skipped while the same configuration stays selected, so callers must
        ' change strConfigDefault, or clear strLastConfig, to force a reload.
        If strConfigDefault = strLastConfig Then
            Exit Sub
        End If
        strLastConfig = strConfigDefault
        frmMain.ToolStripStatusLabel2.Text = "Config : " + strConfigDefault
        Debug.Print("Config gelezen voor : " + strConfigDefault)

        ' Read Winlink settings
        strSection = strConfigDefault + "_Settings"
        ' Section names are the configuration name plus a suffix, e.g. "Default_Settings";
        ' RMSRelay and RMSRelayPaclink select the same radio button, and an unknown mode shows an
        ' error and selects nothing.
        SiteData.StartupMode = myINI.GetString(strSection, "Winlink Startup Mode", "Paclink")
        Select Case SiteData.StartupMode
            Case "Paclink"
                frmMain.rdbModePaclink.Select()
            Case "PaclinkScheduler"
                frmMain.rdbPaclinkScheduler.Select()

            Case "RMSPacket"
                frmMain.rdbModePacket.Select()

            Case "RMSRelay"
                frmMain.rdbModePacketRelay.Select()

            Case "RMSRelayPaclink"
                frmMain.rdbModePacketRelay.Select()

            Case "Disabled"
                frmMain.rdbDisableStartup.Select()

            Case Else
                MsgBox("Foute keuze voor Winlink startup mode", MsgBoxStyle.Critical)
        End Select


        SiteData.Callsign = myINI.GetString(strSection, "Callsign", "MYCALL")
        frmMain.txtCallsign.Text = SiteData.Callsign

        SiteData.Locator = myINI.GetString(strSection, "Locator", "JO21AX")
        frmMain.txtLocator.Text = SiteData.Locator

        SiteData.Location = myINI.GetString(strSection, "Location", "Oefenlocatie")
        frmMain.txtLocation.Text = SiteData.Location

        SiteData.Exercise = myINI.GetString(strSection, "Exercise", "Naam oefening")
        frmMain.txtExercise.Text = SiteData.Exercise

        SiteData.CALLANIATeam = myINI.GetString(strSection, "CALLANIA team", "Regio 0")
        frmMain.txtDARESteam.Text = SiteData.CALLANIATeam

        ' Read PHG parameters
        strSection = strConfigDefault + "_PHG_Data"

        ' Read Power - Stored as list index
        PHGData.Power = myINI.GetString(strSection, "Power", "0")
        ' The stored text is converted to a list index; it must be below the list's item count,
        ' because a list box rejects an out-of-range SelectedIndex; the default "0" picks the
        ' first entry.
        frmMain.lstPower.SelectedIndex = PHGData.Power

        ' Read Height - Stored as list index
        PHGData.Height = CInt(myINI.GetString(strSection, "Height", "0"))
        frmMain.lstHeight.SelectedIndex = PHGData.Height

        ' Read Gain - Stored as list index
        PHGData.Gain = myINI.GetString(strSection, "Gain", "0")
        frmMain.lstGain.SelectedIndex = PHGData.Gain

        ' Read Direction - Stored as radio button setting
        PHGData.Direction = myINI.GetString(strSection, "Direction", "0")
        ' Direction values 0 to 8 each select one radio button; any other value leaves the current
        ' selection unchanged.
        Select Case PHGData.Direction
            Case 0
                frmMain.rbtDirection0.Select()
            Case 1
                frmMain.rbtDirection1.Select()
            Case 2
                frmMain.rbtDirection2.Select()
            Case 3
                frmMain.rbtDirection3.Select()
            Case 4
                frmMain.rbtDirection4.Select()
            Case 5
                frmMain.rbtDirection5.Select()
            Case 6
                frmMain.rbtDirection6.Select()
            Case 7
                frmMain.rbtDirection7.Select()
            Case 8
                frmMain.rbtDirection8.Select()
        End Select

        ' Read Packet radio parameters
        strSection = strConfigDefault + "_PacketRadio_Parameters"
        ' This key name must stay identical to the one IniWrite uses, or saved values are read
        ' back as the default; the value must also fit the nudPacketLength range set in init_app.
        Packetdata.PacketLength = myINI.GetString(strSection, "PacketLenght", "256")
        frmMain.nudPacketLength.Value = Packetdata.PacketLength

        Packetdata.MaxFrames = myINI.GetString(strSection, "MaxFrames", "4")
        frmMain.nudMaxFrames.Value = Packetdata.MaxFrames

        Packetdata.MaxStreams = myINI.GetString(strSection, "MaxStreams", "3")
        frmMain.nudMaxStreams.Value = Packetdata.MaxStreams

        ' Read RMS Relay Page Queries Settings
        strSection = strConfigDefault + "_RMSRelay_OpMode"
        ' The default 1 matches the rbtOpModeNormal case in init_app.
        SiteData.intOperatingMode = myINI.GetInteger(strSection, "Operating Mode", 1)

        ' Read Winlink Codes
        strSection = strConfigDefault + "_Winlink_Codes"
        SiteData.RMSBaseCallsign = myINI.GetString(strSection, "RMSBaseCallsign", "MYCALL")
        frmMain.txtRMSBaseCallsign.Text = SiteData.RMSBaseCallsign

        SiteData.EmailPassword = myINI.GetString(strSection, "EmailPassword", "1234567890")
        frmMain.txtEmailPW.Text = SiteData.EmailPassword

        SiteData.WinlinkPassword = myINI.GetString(strSection, "WinlinkPassword", "1234567890")
        frmMain.txtWinlinkPW.Text = SiteData.WinlinkPassword

    End Sub

    ''' <summary>
    ''' Each current path serves as its own default, so a missing key leaves that path as init_app
    ''' derived it.
    ''' </summary>
    Sub IniLeesProgramPaths()
        Dim strSection As String
        Dim myini As New IniFile(cThisApp.strIniFilePath)
        strSection = "ProgramFolders"
        ProgramPaths.AGWMonitor = myini.GetString(strSection, "AGWMonitor", ProgramPaths.AGWMonitor)
        ProgramPaths.AGWDigi = myini.GetString(strSection, "AGWDigi", ProgramPaths.AGWDigi)
        ProgramPaths.Paclink = myini.GetString(strSection, "Paclink", ProgramPaths.Paclink)
        ProgramPaths.RMSPacket = myini.GetString(strSection, "RMSPacket", ProgramPaths.RMSPacket)
        ProgramPaths.RMSRelay = myini.GetString(strSection, "RMSRelay", ProgramPaths.RMSRelay)
    End Sub

    ''' <summary>
    ''' The INI path wins only if it is non-empty and differs from the default, ignoring case.
    ''' Whichever path wins must exist, or "" is returned with no fallback. Example: default
    ''' "C:\CALLANIA\paclink" with INI "D:\paclink" returns "D:\paclink" only if that folder exists.
    ''' </summary>
    Function CheckPath(ByVal strDefault As String, ByVal strINI As String) As String
        Dim strResult As String
        strResult = strDefault
        If strINI <> "" Then
            If UCase(strINI) <> UCase(strDefault) Then
                strResult = strINI
            End If
        End If
        If My.Computer.FileSystem.DirectoryExists(strResult) Then
            Return strResult
        Else
            Return ""
        End If
    End Function

    ''' <summary>
    ''' Writes the same sections and key names that IniReadConfigSettings reads, under the current
    ''' configuration name, plus the shared ProgramFolders section, so values saved here read back
    ''' the same for that configuration.
    ''' </summary>
    Sub IniWrite()

        Dim strSection As String
        Dim myINI As New IniFile(cThisApp.strIniFilePath)

        ' The list is written as it stands; nothing here checks that strConfigDefault is one of
        ' its entries.
        myINI.WriteString("Configurations", "Default", strConfigDefault)
        myINI.WriteString("Configurations", "ConfigList", strConfigList)

        ' Write Winlink mode selected for startup
        strSection = strConfigDefault + "_Settings"
        myINI.WriteString(strSection, "Winlink Startup Mode", SiteData.StartupMode)

        myINI.WriteString(strSection, "Callsign", SiteData.Callsign)
        myINI.WriteString(strSection, "Locator", SiteData.Locator)
        myINI.WriteString(strSection, "Location", SiteData.Location)
        myINI.WriteString(strSection, "Exercise", SiteData.Exercise)
        myINI.WriteString(strSection, "CALLANIA team", SiteData.CALLANIATeam)

        ' Write PHG parameters
        strSection = strConfigDefault + "_PHG_Data"
        myINI.WriteString(strSection, "Power", PHGData.Power)
        myINI.WriteString(strSection, "Height", PHGData.Height)
        myINI.WriteString(strSection, "Gain", PHGData.Gain)
        myINI.WriteString(strSection, "Direction", PHGData.Direction)

        ' Write Packet radio parameters
        strSection = strConfigDefault + "_PacketRadio_Parameters"
        myINI.WriteString(strSection, "PacketLenght", Packetdata.PacketLength)
        myINI.WriteString(strSection, "MaxFrames", Packetdata.MaxFrames)
        myINI.WriteString(strSection, "MaxStreams", Packetdata.MaxStreams)

        ' Write RMS Relay Page Queries Settings
        strSection = strConfigDefault + "_RMSRelay_OpMode"
        ' WriteInteger pairs with the GetInteger read, keeping this value numeric on both sides.
        myINI.WriteInteger(strSection, "Operating Mode", SiteData.intOperatingMode)

        ' Write Winlink Codes
        strSection = strConfigDefault + "_Winlink_Codes"
        myINI.WriteString(strSection, "RMSBaseCallsign", SiteData.RMSBaseCallsign)
        myINI.WriteString(strSection, "EmailPassword", SiteData.EmailPassword)
        myINI.WriteString(strSection, "WinlinkPassword", SiteData.WinlinkPassword)

        ' ProgramFolders is not tied to a configuration name, so every configuration shares one
        ' set of folder paths.
        strSection = "ProgramFolders"
        myINI.WriteString(strSection, "AGWPE", ProgramPaths.AGWPE)
        myINI.WriteString(strSection, "AGWMonitor", ProgramPaths.AGWMonitor)
        myINI.WriteString(strSection, "AGWDigi", ProgramPaths.AGWDigi)
        myINI.WriteString(strSection, "Paclink", ProgramPaths.Paclink)
        myINI.WriteString(strSection, "RMSPacket", ProgramPaths.RMSPacket)
        myINI.WriteString(strSection, "RMSRelay", ProgramPaths.RMSRelay)

        Debug.Print("Config geschreven voor : " + strConfigDefault)
    End Sub

    Sub RegistryRead()

        Dim str As Object

        ' Registry.GetValue returns Nothing when the key is absent and the given default, here
        ' Nothing, when only the value is absent, so str is Nothing in both cases.
        str = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\MyApp", "Name", Nothing)


    End Sub

End Module
