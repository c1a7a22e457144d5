' Handles the main form's buttons, menu items and timers for stopping, reconfiguring and starting
' a fixed set of external programs, and for opening folders and release notes. The buttons pass
' control in a cycle: Stop enables Update Config, Update Config enables Start, and Start disables
' Update Config and enables Stop, so Update Config stays unavailable while started programs run.
' Programs are started through proc_start in an order set by Sitedata.StartupMode and stopped by
' process name through proc_stop. The update check runs once, on its own thread, when a timer
' first fires.
Imports System.Threading


Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Keeps blnShowPasswords in step with the check box and masks or unmasks both password boxes
    ''' together.
    ''' </summary>
    Private Sub ckbShowPasswords_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ckbShowPasswords.CheckedChanged
        Debug.Print("PW : " & ckbShowPasswords.Checked)
        blnShowPasswords = ckbShowPasswords.Checked
        If blnShowPasswords Then
            txtEmailPW.PasswordChar = ""
            txtWinlinkPW.PasswordChar = ""
        Else
            txtEmailPW.PasswordChar = "*"
            txtWinlinkPW.PasswordChar = "*"
        End If
    End Sub

    ''' <summary>
    ''' Asks for confirmation first; DefaultButton2 makes Cancel the default, so pressing Enter does
    ''' not rewrite the configuration.
    ''' </summary>
    Private Sub btnUpdateConfig_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdateConfig.Click
        Dim midButtons As MsgBoxResult
        Dim midStyle As MsgBoxStyle
        midStyle = MsgBoxStyle.OkCancel + MsgBoxStyle.Critical + MsgBoxStyle.DefaultButton2
        midButtons = MsgBox(strMessageFirstStopAllPrograms, midStyle, cThisApp.strTitle)
        ' Only Ok clears blnSimulate and writes the configuration files; Cancel skips both.
        If midButtons = MsgBoxResult.Ok Then
            blnSimulate = False
            WinlinkConfigFiles()
        End If

        ' These buttons are enabled whichever answer was given.
        btnShowLog.Enabled = True
        btnStartPrograms.Enabled = True
    End Sub

    ''' <summary>
    ''' Stops programs by name without checking whether each one is running; AGW Packet Engine is
    ''' stopped last, and the start handler launches it first.
    ''' </summary>
    Private Sub btnStopPrograms_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStopPrograms.Click
        proc_stop("AGWMonitor")
        proc_stop("Paclink") : proc_stop("daresdigi") : proc_stop("agwdigipeater")

        proc_stop("RMS Packet") : proc_stop("RMS Relay") : proc_stop("AGW Packet Engine")

        ' Setting this flag and enabling Update Config opens the way for btnUpdateConfig_Click.
        blnProgramsStopped = True
        btnUpdateConfig.Enabled = True
    End Sub

    Private Sub btnStartPrograms_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStartPrograms.Click
        ' Disabled at once so a second click cannot launch another copy of the same programs.
        btnStartPrograms.Enabled = False
        ' Every mode starts AGW Packet Engine, AGWMonitor and agwdigipeater first, then its own
        ' programs, with wait(5000) after each launch except the last. A mode value that matches
        ' no case starts nothing, but the buttons below still change.
        Select Case Sitedata.StartupMode
            Case "Paclink"
                proc_start(strCALLANIA_SW_Root & "\AGWpe\AGW Packet Engine.exe", strCALLANIA_SW_Root & "\AGWPE\") : wait(5000)
                proc_start(strCALLANIA_SW_Root & "\AGWMonitor\AGWMonitor.exe", strCALLANIA_SW_Root & "\AGWMonitor\") : wait(5000)
                proc_start(strCALLANIA_SW_Root & "\AGWdigi\agwdigipeater.exe", strCALLANIA_SW_Root & "\AGWdigi\") : wait(5000)
                proc_start(strCALLANIA_SW_Root & "\paclink\bin\paclink.exe", strCALLANIA_SW_Root & "\paclink\bin\")
            Case "PaclinkScheduler"
                proc_start(strCALLANIA_SW_Root & "\AGWpe\AGW Packet Engine.exe", strCALLANIA_SW_Root & "\AGWPE\") : wait(5000)
                proc_start(strCALLANIA_SW_Root & "\AGWMonitor\AGWMonitor.exe", strCALLANIA_SW_Root & "\AGWMonitor\") : wait(5000)
                proc_start(strCALLANIA_SW_Root & "\AGWdigi\agwdigipeater.exe", strCALLANIA_SW_Root & "\AGWdigi\") : wait(5000)
                proc_start(strCALLANIA_SW_Root & "\callania\callania_paclinkscheduler\daresdigi.exe", strCALLANIA_SW_Root & "\callania\callania_paclinkscheduler\") : wait(5000)
                proc_start(strCALLANIA_SW_Root & "\paclink\bin\paclink.exe", strCALLANIA_SW_Root & "\paclink\bin\")
            Case "RMSPacket"
                proc_start(strCALLANIA_SW_Root & "\AGWpe\AGW Packet Engine.exe", strCALLANIA_SW_Root & "\AGWPE\") : wait(5000)
                proc_start(strCALLANIA_SW_Root & "\AGWMonitor\AGWMonitor.exe", strCALLANIA_SW_Root & "\AGWMonitor\") : wait(5000)
                proc_start(strCALLANIA_SW_Root & "\AGWdigi\agwdigipeater.exe", strCALLANIA_SW_Root & "\AGWdigi\") : wait(5000)
                proc_start(strCALLANIA_SW_Root & "\rms packet\rms packet.exe", strCALLANIA_SW_Root & "\rms packet\")
            ' RMSRelay starts rms relay before rms packet.
            Case "RMSRelay"
                proc_start(strCALLANIA_SW_Root & "\AGWpe\AGW Packet Engine.exe", strCALLANIA_SW_Root & "\AGWPE\") : wait(5000)
                proc_start(strCALLANIA_SW_Root & "\AGWMonitor\AGWMonitor.exe", strCALLANIA_SW_Root & "\AGWMonitor\") : wait(5000)
                proc_start(strCALLANIA_SW_Root & "\AGWdigi\agwdigipeater.exe", strCALLANIA_SW_Root & "\AGWdigi\") : wait(5000)
                proc_start(strCALLANIA_SW_Root & "\rms relay\rms relay.exe", strCALLANIA_SW_Root & "\rms relay\") : wait(5000)
                proc_start(strCALLANIA_SW_Root & "\rms packet\rms packet.exe", strCALLANIA_SW_Root & "\rms packet\")
            Case "RMSRelayPaclink"
                proc_start(strCALLANIA_SW_Root & "\AGWpe\AGW Packet Engine.exe", strCALLANIA_SW_Root & "\AGWPE\") : wait(5000)
                proc_start(strCALLANIA_SW_Root & "\AGWMonitor\AGWMonitor.exe", strCALLANIA_SW_Root & "\AGWMonitor\") : wait(5000)
                proc_start(strCALLANIA_SW_Root & "\AGWdigi\agwdigipeater.exe", strCALLANIA_SW_Root & "\AGWdigi\") : wait(5000)
                proc_start(strCALLANIA_SW_Root & "\rms relay\rms relay.exe", strCALLANIA_SW_Root & "\rms relay\") : wait(5000)
                proc_start(strCALLANIA_SW_Root & "\rms packet\rms packet.exe", strCALLANIA_SW_Root & "\rms packet\") : wait(5000)
                proc_start(strCALLANIA_SW_Root & "\paclink\bin\paclink.exe", strCALLANIA_SW_Root & "\paclink\bin\")
        End Select
        ' Stop becomes available and configuration updates are blocked until the programs are
        ' stopped again.
        btnStopPrograms.Enabled = True
        btnUpdateConfig.Enabled = False
    End Sub

    Private Sub OpenBackupFolderToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenBackupFolderToolStripMenuItem.Click
        Try
            ' A failure to launch explorer is reported with the folder path rather than raised. The
            ' quotes keep the folder one argument, backslashes and spaces included.
            System.Diagnostics.Process.Start("explorer.exe", """" & cThisApp.strBackupFolder & """")
        Catch ex As Exception
            MsgBox(Language.Translate("Cannot open Backup folder") & vbCrLf & cThisApp.strBackupFolder, MsgBoxStyle.Critical, cThisApp.strTitle & " , Error")
        End Try
    End Sub

    ''' <summary>
    ''' Disabling the timer makes it a one-shot: the status text is cleared once, and the timer must
    ''' be enabled again to clear it next time.
    ''' </summary>
    Private Sub tmrClearToolstripText_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrClearToolstripText.Tick
        ToolStripStatusLabel3.Text = "" : tmrClearToolstripText.Enabled = False
    End Sub

    Private Sub tmrChkUpdate_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrChkUpdate.Tick
        ' check4update runs off the UI thread, so the form stays responsive while the check is
        ' made.
        Dim thrCheck As New Threading.Thread(AddressOf check4update)

        thrCheck.Name = cThisApp.strTitle & " CheckUpdate"
        thrCheck.Start()

        ' Disabled after the first tick, so one check is made each time the timer is enabled.
        tmrChkUpdate.Enabled = False
    End Sub

    Private Sub OpenLogsFolderToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenLogsFolderToolStripMenuItem.Click
        Try
            ' Same handling as the backup folder: the path is quoted as one argument and a failure
            ' is reported with the path.
            System.Diagnostics.Process.Start("explorer.exe", """" & cThisApp.strLogFolder & """")
        Catch ex As Exception
            MsgBox(Language.Translate("Cannot open Logfile folder") & vbCrLf & cThisApp.strLogFolder, MsgBoxStyle.Critical, cThisApp.strTitle & " , Error")
        End Try
    End Sub


    Private Sub RadioButton2_CheckedChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdbModeRelayPaclink.CheckedChanged
        ' Passes the same key that btnStartPrograms_Click matches in its Select Case.
        setStartupMode("RMSRelayPaclink")
    End Sub

    Private Sub ReleaseNotesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReleaseNotesToolStripMenuItem.Click
        ' Both PDF paths are built from the startup folder and product name; the Dutch menu check
        ' chooses which one to open.
        Dim strReleaseNotesPath_NL As String = Application.StartupPath & "\" & Application.ProductName & "_ReleaseNotes_NL.pdf"
        Dim strReleaseNotesPath_EN As String = Application.StartupPath & "\" & Application.ProductName & "_ReleaseNotes_EN.pdf"
        If DutchToolStripMenuItem.Checked Then
            Try
                ' Process.Start with a document path opens it with the file's associated program;
                ' a missing file or missing viewer lands in the Catch and is shown with the
                ' exception message.
                System.Diagnostics.Process.Start(strReleaseNotesPath_NL)
            Catch ex As Exception
                MsgBox("Release Notes niet gevonden" & vbCrLf & ex.Message, MsgBoxStyle.Information, cThisApp.strTitle)
            End Try
        Else
            Try
                System.Diagnostics.Process.Start(strReleaseNotesPath_EN)
            Catch ex As Exception
                MsgBox("Release Notes not found" & vbCrLf & ex.Message, MsgBoxStyle.Information, cThisApp.strTitle)
            End Try

        End If
    End Sub

End Class
