''' <summary>
''' Switches the user interface between Dutch and English and maps English message text to Dutch at
''' run time. SetLanguage reads which language menu item on frmMain is checked, stores the choice in
''' LangCode, sets a stop-programs prompt and relabels menus, tab pages, group boxes, buttons and
''' labels with fixed text. Translate then uses LangCode to turn an English phrase into its Dutch
''' form, or passes it through unchanged for English. The constructor calls SetLanguage, so LangCode
''' matches the menu state at construction. After the user changes the menu, SetLanguage must run
''' again before Translate returns text in the new language.
''' </summary>
Public Class clsLanguage
    ''' <summary>
    ''' Holds a LangCodes value as a plain Integer. Its default of 0 equals Dutch, so Translate
    ''' works in Dutch until SetLanguage assigns English. Any value other than 0 or 1 matches no
    ''' branch in Translate, which then returns its input unchanged.
    ''' </summary>
    Public LangCode As Integer

    ''' <summary>
    ''' The numeric values matter because Translate compares them against the Integer LangCode.
    ''' </summary>
    Enum LangCodes
        Dutch = 0
        English = 1
    End Enum

    ''' <summary>
    ''' Returns the display text for an English phrase in the current language. The phrase must
    ''' match a key as a whole string, including leading and trailing spaces and punctuation.
    ''' Callers that build sentences from fragments such as " reading from " must therefore pass the
    ''' same spacing. Example: with LangCode = 0, Translate("Equal") gives "Gelijk"; with LangCode =
    ''' 1 it gives "Equal".
    ''' </summary>
    Public Function Translate(ByVal strText As String) As String
        ' Starting from the input means that any LangCode outside the two cases falls through and
        ' returns strText as it is.
        Dim strReturn As String = strText

        Select Case LangCode
            Case LangCodes.Dutch
                Select Case strText
                    Case "FAIL"
                        strReturn = "FOUT"
                    Case "WARNING"
                        strReturn = "WAARSCHUWING"
                    Case "OK"
                        strReturn = "GOED"
                    Case "INFO"
                        strReturn = "INFO"
                    ' The keys are the English phrases used at the call sites. Adding a new
                    ' message means adding a Case here with exactly the same English string the
                    ' caller passes.
                    Case "Message"
                        strReturn = "Bericht"
                    Case "End message"
                        strReturn = "Einde bericht"
                    Case "Not found"
                        strReturn = "Niet gevonden"
                    Case "There are no"
                        strReturn = "Er zijn geen"
                    Case "Copy to Clipboard"
                        strReturn = "Kopieer tekst"
                    Case "Paclink Callsign Account is defined"
                        strReturn = "Paclink Callsign Account is gedefinieerd"
                    Case "Paclink Callsign Account is not defined"
                        strReturn = "Paclink Callsign Account is niet gedefinieerd"
                    Case "Paclink Tactical Account(s) defined"
                        strReturn = "Paclink Tactical Account(s) gedefinieerd"
                    Case "No Paclink Tactical Account(s) defined"
                        strReturn = "Geen Paclink Tactical Account(s) gedefinieerd"
                    ' The trailing space is part of the key and of the result, so text the caller
                    ' appends after translating stays separated from the colon.
                    Case "Following Tactical Accounts are currently defined: "
                        strReturn = "De volgende Tactical Account zijn gedefinieerd: "
                    Case "checking environment"
                        strReturn = "controle van instellingen"
                    Case "Overview of checks for program"
                        strReturn = "Overzicht van controles voor programma"
                    Case "at"
                        strReturn = "op"
                    Case "getting new version info file from internet..."
                        strReturn = "ophalen van versie informatie van internet..."
                    ' Spacing is part of the key: "  done." with two leading spaces matches, but
                    ' "done." does not and would come back as "done.*".
                    Case "  done."
                        strReturn = "  klaar."
                    Case "  failed to get file from Internet, trying to use previously downloaded file"
                        strReturn = "  kan bestand niet ophalen van Internet, het laatst gedownloade bestand wordt nu gebruikt"
                    Case " reading from "
                        strReturn = " lezen van bestand "
                    Case " created at "
                        strReturn = " gemaakt op "
                    Case "I know there are errors but I want to continue."
                        strReturn = "Ik weet dat er fouten zijn maar ik wil toch doorgaan."
                    Case "Continue"
                        strReturn = "Doorgaan"
                    Case "No errors found."
                        strReturn = "Geen fouten gevonden."
                    Case "Errors found; program will not start automatically, please take corrective actions."
                        strReturn = "Fouten gevonden; het programma start niet automatisch, probeer de fouten te herstellen."
                    Case "File"
                        strReturn = "Bestand"
                    Case "Program"
                        strReturn = "Programma"
                    Case "is found."
                        strReturn = "is gevonden."
                    Case "is not found."
                        strReturn = "is niet gevonden."
                    Case "Value"
                        strReturn = "Waarde"
                    ' This key ends with an open bracket, so the caller appends the version number
                    ' and closing bracket after translating. The Dutch text keeps the same open
                    ' bracket at its end so that appended text still fits.
                    Case "is found and up to date (version = "
                        strReturn = "is gevonden en 'up-to-date' (versie = "
                    Case "is found but version not up to date (installed version = "
                        strReturn = "is gevonden maar de versie is niet 'up-to-date' (geinstalleerde versie = "
                    Case "Not equal to"
                        strReturn = "Niet gelijk aan"
                    Case "Undetermined"
                        strReturn = "Onbepaald"
                    Case "Absent, not installed"
                        strReturn = "Afwezig, niet geinstalleerd"
                    Case "Older, on Major"
                        strReturn = "Ouder, vwb major"
                    Case "Older, on Minor"
                        strReturn = "Ouder, vwb minor"
                    Case "Older, on Build"
                        strReturn = "Ouder, vwb build"
                    Case "Older, on Revision"
                        strReturn = "Ouder, vwb revisie"
                    Case "Equal"
                        strReturn = "Gelijk"
                    Case "Newer, on Revision"
                        strReturn = "Nieuwer, vwb Revisie"
                    Case "Newer, on Build"
                        strReturn = "Nieuwer, vwb build"
                    Case "Newer, on Minor"
                        strReturn = "Nieuwer, vwb minor"
                    Case "Newer, on Major"
                        strReturn = "Nieuwer, vwb major"
                    Case "released version"
                        strReturn = "beschikbare versie"
                    Case "Show Passwords"
                        strReturn = "Toon wachtwoorden"
                    Case "None (select this if no local emailcleint is used)"
                        strReturn = "Geen (kies dit als er geen email programma gebruikt wordt)"
                    Case "is defined"
                        strReturn = "is gedefinieerd"
                    Case "is not defined"
                        strReturn = "is niet gedefinieerd"
                    Case "Cannot open Logfile folder"
                        strReturn = "Kan de Logfile folder niet openen"
                    Case "Cannot open Backup folder"
                        strReturn = "Kan de Backup folder niet openen"
                    Case "Checking hostnames used for Winlink"
                        strReturn = "Controle van hostnamen"
                    Case "Template of local hosts file saved"
                        strReturn = "voorbeeld van lokale hosts file is opgeslagen"
                    Case "No network, IP address check is limitted to check hosts entries against control values"
                        strReturn = "Geen netwerk, controle van IP adressen wordt beperkt tot het vergelijken van hosts bestand met waarden uit het controle bestand"
                    Case "No hosts file entry for host : "
                        strReturn = "De volgende hostname komt niet voor in het hosts bestand : "
                    Case "IP address of host "
                        strReturn = "IP adres van host "
                    Case "can not be determined"
                        strReturn = "kan niet worden bepaald"
                    Case "Please report this to "
                        strReturn = "Meldt dit aub aan "
                    Case "is equal to control value"
                        strReturn = "is gelijk aan controle waarde"
                    Case "is not equal to control value"
                        strReturn = "is niet gelijk aan controle waarde"
                    ' Unknown phrases come back with a trailing asterisk. For example,
                    ' Translate("Done") in Dutch gives "Done*", so missing entries show on screen
                    ' instead of silently appearing in English.
                    Case Else
                        strReturn = strText & "*"
                        LogTranslationErrors()
                End Select

            ' English needs no table, because the input text is already the display text.
            Case LangCodes.English
                strReturn = strText

        End Select

        Return strReturn
    End Function

    Public Sub LogTranslationErrors()

    End Sub

    ''' <summary>
    ''' Applies the language chosen on frmMain's menu. The two checks are independent Ifs: if both
    ''' items are checked, the English block runs last and its texts win. If neither is checked,
    ''' nothing changes and LangCode keeps its previous value, which is 0 (Dutch) on a new instance.
    ''' </summary>
    Public Sub SetLanguage()
        ' Inside the With block, members that begin with a dot refer to frmMain, the form's
        ' default instance.
        With frmMain
            If frmMain.DutchToolStripMenuItem.Checked = True Then
                LangCode = LangCodes.Dutch
                ' The prompt is set here together with the controls so that it follows the same
                ' language choice. vbCrLf splits it into three lines when it is shown.
                strMessageFirstStopAllPrograms = "Let op: " & vbCrLf &
                    "Stop eerst alle Winlink programma's." & vbCrLf &
                    "druk daarna op OK om door te gaan"

                .FileToolStripMenuItem.Text = "Bestand"
                .SaveSettingsToolStripMenuItem.Text = "Instellingen opslaan"
                .ExitToolStripMenuItem.Text = "Einde"
                .AboutToolStripMenuItem.Text = "Over dit programma"
                .UserManualPDFToolStripMenuItem.Text = "Gebruikers Handleiding (PDF)"
                .ProbleemoplossingsinformatieToolStripMenuItem.Text = "Probleemoplossingsinformatie"
                .OptionsToolStripMenuItem.Text = "Opties"
                .OpenBackupFolderToolStripMenuItem.Text = "Open de Backup folder"
                .OpenLogsFolderToolStripMenuItem.Text = "Open de Logfile folder"

                ' Tab captions are set by position, so indexes 0 to 4 must keep the order General,
                ' Station Info (Winlink), Station Info (PHG), Email program, Program locations.
                ' Reordering the tabs would put captions on the wrong pages, and fewer than five
                ' tabs makes Item throw.
                .TabControl1.TabPages.Item(0).Text = "Algemeen"
                .lblTabGeneral.Text = "Controleer eerst overige Tab-bladen, kies dan hier de operationele mode van Winlink, en update de .INI files met gekozen Callsign. locator, etc. "
                .TabControl1.TabPages.Item(1).Text = "Stations Info (Winlink)"
                .lblTabStationInfoWinlink.Text = "Vul hier de stationsgegevens in. Wilt U een nieuwe profiel maken? tik de nieuwe profielnaam in en druk vervolgens op 'Nieuw'"
                .TabControl1.TabPages.Item(2).Text = "Stations Info (PHG)"
                .lblTabStationInfoPHG.Text = "Kies hier de best passende antenne beschrijving. PHG staat voor : 'Power Height Gain' en laat anderen zien wat het bereik van het station is."
                .TabControl1.TabPages.Item(3).Text = "Email programma"
                .lblTabEmailProgram.Text = "kies uw email programma."
                .TabControl1.TabPages.Item(4).Text = "Programma lokaties"
                .lblTabProgramLocations.Text = "Uitleg folder kleur. Groen : Folder en INI file bestaan, Oranje : Folder bestaat, INI file bestaat niet, Rood : Folder bestaat niet."

                .grbOperationalMOde.Text = "Selekteer Operationele Mode"
                .rdbPaclinkScheduler.Text = "Paclink met CALLANIA Scheduler"
                .rdbDisableStartup.Text = "Geen Winlink opstarten"
                .grbUpdateConfig.Text = "Wijzig Configuratie files"
                .btnSetStartupScript.Text = "Stel het opstartscript in"
                .lblModifiedFilesHead.Text = "Aangepast worden:"
                .btnStopPrograms.Text = "Stop programma's"
                .btnUpdateConfig.Text = "Wijzig de Config Files"
                .btnStartPrograms.Text = "Start programma's"
                .btnSimulate.Text = "Simuleer / Check"
                .btnShowLog.Text = "Toon logfile"
                .grbSelectProfile.Text = "Selekteer Profiel"
                .btnReadCurrent.Text = "Lees huidig"
                .btnNewProfile.Text = "Nieuw Profiel"
                .btnDeleteProfile.Text = "Verwijder Profiel"
                .grbUserLocation.Text = "Gebruikers/Lokatie Info"
                .lblLocation.Text = "Lokatie"
                .lblExercise.Text = "Oefening"
                .grbRMSRelay.Text = "RMS Relay Operationele Mode"
                .grbPasswordCodes.Text = "Paswoorden / Codes"
                .lblNormalPHGValue.Text = "Normale PHG waarde"
                .lblWinlinkPHGValue.Text = "Winlink PHG waarde"

                ' This goes through Translate, which reads LangCode, so it gives Dutch text only
                ' because LangCode was assigned at the top of this block.
                .ckbShowPasswords.Text = Translate("Show Passwords")

            End If

            ' This block mirrors the Dutch one. Each control set in the Dutch block needs a
            ' matching line here, or switching back to English leaves Dutch text on that control.
            If frmMain.EnglishToolStripMenuItem.Checked = True Then
                LangCode = LangCodes.English
                strMessageFirstStopAllPrograms = "Attention: " & vbCrLf &
                    "Stop all Winlink programs first." & vbCrLf &
                    "then press OK to continue"
                .FileToolStripMenuItem.Text = "File"
                .OptionsToolStripMenuItem.Text = "Options"
                .SaveSettingsToolStripMenuItem.Text = "Save settings"
                .ExitToolStripMenuItem.Text = "Exit"
                .AboutToolStripMenuItem.Text = "About"
                .UserManualPDFToolStripMenuItem.Text = "User Manual (PDF)"
                .ProbleemoplossingsinformatieToolStripMenuItem.Text = "Problemsolvinginformation"
                .OpenBackupFolderToolStripMenuItem.Text = "Open the Backup folder"
                .OpenLogsFolderToolStripMenuItem.Text = "Open the Logfile folder"

                .TabControl1.TabPages.Item(0).Text = "General"
                .lblTabGeneral.Text = "First check all other Tab pages, then select the Winlink operational mode and update .INI files with your selected Callsign and locator code etc."
                .TabControl1.TabPages.Item(1).Text = "Station Info (Winlink)"
                .lblTabStationInfoWinlink.Text = "Enter the station details. To create a new profile : enter the name , then press 'New'"
                .TabControl1.TabPages.Item(2).Text = "Station Info (PHG)"
                .lblTabStationInfoPHG.Text = "Please enter the best fitting antenna description.PHG stands for 'Power Height Gain' and is an indication of your stations performance to other operators."
                .TabControl1.TabPages.Item(3).Text = "Email Program"
                .lblTabEmailProgram.Text = "Select your emailclient program."
                .TabControl1.TabPages.Item(4).Text = "Program locations"
                .lblTabProgramLocations.Text = "Folder colors explained. Green : Folder and INI file exist, Orange : Folder exists, INI file does not exist, Red : Folder does not exist."

                .grbOperationalMOde.Text = "Select Operational Mode"
                .rdbPaclinkScheduler.Text = "Paclink scheduled by CALLANIA Scheduler"
                .rdbDisableStartup.Text = "Disable Winlink Startup"
                .grbUpdateConfig.Text = "Update Configuratie files"
                .btnSetStartupScript.Text = "Set startup script"
                .lblModifiedFilesHead.Text = "Files that will be updated:"
                .btnStopPrograms.Text = "Stop all programs"
                .btnUpdateConfig.Text = "Update Config Files"
                .btnStartPrograms.Text = "Start all programs"
                .btnSimulate.Text = "Simulate / Check"
                .btnShowLog.Text = "Show logfile"
                .grbSelectProfile.Text = "Select Profiel"
                .btnReadCurrent.Text = "Read current"
                .btnNewProfile.Text = "New Profile"
                .btnDeleteProfile.Text = "Delete Profile"
                .grbUserLocation.Text = "User/Location Info"
                .lblLocation.Text = "Location"
                .lblExercise.Text = "Exercise"
                .grbRMSRelay.Text = "RMS Relay Operating Mode"
                .grbPasswordCodes.Text = "Passwords / Codes"
                .lblNormalPHGValue.Text = "Normal PHG value"
                .lblWinlinkPHGValue.Text = "Winlink PHG value"
                ' Here Translate returns "Show Passwords" unchanged, because LangCode was set to
                ' English a few lines above.
                .ckbShowPasswords.Text = Translate("Show Passwords")

            End If
        End With
    End Sub

    ''' <summary>
    ''' Creating an instance applies the current menu choice at once. LangCode and the control texts
    ''' are therefore set before any Translate call on this object, and creating the instance
    ''' touches frmMain's default instance.
    ''' </summary>
    Public Sub New()
        SetLanguage()
    End Sub
End Class
