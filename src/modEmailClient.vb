''' <summary>
''' Keeps a fixed table of known email clients, works out which of them are installed, and stores
''' the user's choice in the application INI file. DiscoverEmailClients must run first, because it
''' fills EmailClients, which both INI routines read. For each client it builds a path from drive,
''' Program Files folder and program folder, and probes drives C:, D: and E: in that order. Entry 0
''' means "no local client" and is always marked Discovered. IniReadEmailClient turns the saved
''' client name into intEmailClient, and IniWriteEmailClient turns intEmailClient back into a name.
''' </summary>
Module modEmailClient
    Public Structure EmailClient_Struct
        Dim Name As String
        Dim PF As String 'Path to Program Files
        Dim ProgramPath As String  ' e.g. C: \Program Files (x86) \ Windows Live \ Mail
        Dim ProgramFolder As String ' e.g. Windows Live \ Mail. To build the full path with ProgramPath
        Dim ProgramFilename As String 'E.g. wlmail.exe
        Dim Discovered As Boolean 'true when the program exists
        Dim is32bit As Boolean
    End Structure

    Public EmailClients() As EmailClient_Struct
    ''' <summary>
    ''' -1 means no client is selected.
    ''' </summary>
    Public intEmailClient As Integer
    Dim strPF As String

    ''' <summary>
    ''' Needs EmailClients to be filled first, because UBound on an unassigned array throws.
    ''' intEmailClient is counted only over discovered entries, so it is a position within the
    ''' discovered list. For example, if entries 0, 2 and 6 are discovered and the stored name is
    ''' "EM Client", intEC goes 0, 1, 2 and intEmailClient becomes 2.
    ''' </summary>
    Public Sub IniReadEmailClient()
        Dim INI As New IniFile(cThisApp.strIniFilePath)
        Dim intEC, i As Integer
        intEC = -1

        Dim strIniSection As String
        strIniSection = "EmailClient"
        ' Stays -1 when the stored name is missing ("N/A") or matches no discovered entry.
        intEmailClient = -1
        Dim strID As String
        strID = INI.GetString(strIniSection, "Emailclient", "N/A")
        For i = 0 To UBound(EmailClients)
            If EmailClients(i).Discovered Then
                intEC = intEC + 1
                If EmailClients(i).Name = strID Then
                    intEmailClient = intEC
                    Exit For
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Uses intEmailClient directly as an index into EmailClients, and writes "N/A" when it is -1.
    ''' </summary>
    Public Sub IniWriteEmailClient()
        Dim INI As New IniFile(cThisApp.strIniFilePath)
        Dim strIniSection As String
        strIniSection = "EmailClient"
        If intEmailClient = -1 Then
            INI.WriteString(strIniSection, "Emailclient", "N/A")
        Else
            INI.WriteString(strIniSection, "Emailclient", EmailClients(intEmailClient).Name)
        End If
    End Sub

    Public Sub DiscoverEmailClients()
        Dim intEC As Integer
        Dim bPF64 As Boolean
        Dim bPF32 As Boolean
        Dim last As Integer
        Dim sP As String

        ' Getting two pieces of crucial information here: major version of Windows and which
        ' implementation it is (32-bit or 64-bit)
        bPF64 = (System.Environment.OSVersion.Version.Major > 5)

        sP = Environment.GetEnvironmentVariable("PROCESSOR_ARCHITECTURE")
        If sP = "x86" Then
            bPF32 = False
        Else
            bPF32 = True
        End If

        strPF = My.Computer.FileSystem.SpecialDirectories.ProgramFiles

        ' Seven entries, indices 0 to 6. The ProgramPath values set here are overwritten by the
        ' loop below for entries 1 to 6.
        ReDim EmailClients(6)
        ' emailcleint 0 is "N/A" to use when e.g EmailClient = "N/A" , thus undefined and no local client
        EmailClients(0).Name = Language.Translate("None (select this if no local emailcleint is used)")
        EmailClients(0).ProgramPath = ""
        EmailClients(0).ProgramFilename = ""
        EmailClients(1).Name = "Outlook Express"
        EmailClients(1).is32bit = True
        EmailClients(1).ProgramFolder = "Outlook Express"
        EmailClients(1).ProgramPath = "C:\Program Files"
        EmailClients(1).ProgramFilename = "MSIMN.EXE"
        EmailClients(2).Name = "Mozilla Thunderbird"
        EmailClients(2).is32bit = True
        EmailClients(2).ProgramFolder = "Mozilla Thunderbird"
        EmailClients(2).ProgramPath = "C:\Program Files"
        EmailClients(2).ProgramFilename = "thunderbird.exe"
        EmailClients(3).Name = "Windows Live Mail"
        EmailClients(3).is32bit = True
        EmailClients(3).ProgramFolder = "Windows Live\Mail"
        EmailClients(3).ProgramPath = "C:\Program Files (x86)\Windows Live\Mail"
        EmailClients(3).ProgramFilename = "wlmail.exe"
        EmailClients(4).Name = "Windows Live Messenger"
        EmailClients(4).is32bit = True
        EmailClients(4).ProgramFolder = "Windows Live\Messenger"
        EmailClients(4).ProgramPath = "C:\Program Files\Windows Live\Messenger"
        EmailClients(4).ProgramFilename = "msnmsgr.exe"
        EmailClients(5).Name = "Callania Winlink Berichten Center"
        EmailClients(5).is32bit = True
        EmailClients(5).ProgramPath = "C:\doesnotexist"
        EmailClients(5).ProgramFilename = "doesnotexist.exe"
        EmailClients(6).Name = "EM Client"
        EmailClients(6).is32bit = True
        EmailClients(6).ProgramFolder = "eM Client"
        EmailClients(6).ProgramPath = "C:\Program Files"
        EmailClients(6).ProgramFilename = "MailClient.exe"

        ' Entry 0 is never probed, since the loop starts at 1, so it is marked as present here.
        EmailClients(0).Discovered = True

        last = UBound(EmailClients) 'Max Number of clients in EmailClients()
        For intEC = 1 To last
            With EmailClients(intEC)
                ' Example: on a Windows version with major version 10 and PROCESSOR_ARCHITECTURE
                ' "AMD64", Thunderbird is probed at C:\Program Files (x86)\Mozilla
                ' Thunderbird\thunderbird.exe, then on D: and E:. Every entry from 1 to 6 sets
                ' is32bit to True.
                If bPF64 And bPF32 Then
                    If .is32bit Then
                        .PF = "Program Files (x86)"
                    Else
                        .PF = "Program Files"
                    End If
                Else
                    .PF = "Program Files"
                End If

                .ProgramPath = "C:\" & .PF & "\" & .ProgramFolder

                ' The first drive where the file exists wins, and its path stays in ProgramPath.
                ' If no drive matches, ProgramPath is left pointing at E:.
                If ProgramExists(.ProgramPath & "\" & .ProgramFilename) Then
                    'if the program is on C
                    .Discovered = True
                Else
                    'If the Program is not on C:, check on D:
                    .ProgramPath = "D:\" & .PF & "\" & .ProgramFolder
                    If ProgramExists(.ProgramPath & "\" & .ProgramFilename) Then
                        'if the program is on D
                        .Discovered = True
                    Else
                        'If the Program is not on D:, check on E:
                        .ProgramPath = "E:\" & .PF & "\" & .ProgramFolder
                        If ProgramExists(.ProgramPath & "\" & .ProgramFilename) Then
                            'if the program is on E
                            .Discovered = True
                        Else
                            .Discovered = False
                        End If
                    End If
                End If
            End With
        Next
    End Sub

    ''' <summary>
    ''' If FileExists throws, a message box is shown and the function returns its default value,
    ''' False.
    ''' </summary>
    Function ProgramExists(FullPath As String) As Boolean
        Try
            ProgramExists = My.Computer.FileSystem.FileExists(FullPath)
        Catch ex As Exception
            MsgBox("Foutje :  " & ex.Message, MsgBoxStyle.Exclamation, "Error duringfileexists")
        End Try

    End Function

End Module
