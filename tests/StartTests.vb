''' <summary>
''' Checks what init_app fills in from the settings INI and the registered install, and how an email
''' client is found.
''' </summary>
Public Class StartTests
    <Fact>
    Public Sub InitAppFillsTheMainWindowFromTheIniFile()
        ' The INI names FIELD as the default, so FIELD's values fill the window, and
        ' PacketLenght=128 reaches the packet length field.
        Dim strRoot As String = Install("[Configurations]" & vbCrLf & "Default=FIELD" & vbCrLf & "ConfigList=Default,FIELD" & vbCrLf & _
            "[FIELD_Settings]" & vbCrLf & "Winlink Startup Mode=RMSPacket" & vbCrLf & "Callsign=PA0XYZ" & vbCrLf & "Locator=JO22AB" & vbCrLf & _
            "[FIELD_PacketRadio_Parameters]" & vbCrLf & "PacketLenght=128" & vbCrLf)
        Assert.Equal("FIELD", MainWindow().ComboBox1.Text)
        Assert.Equal(2, MainWindow().ComboBox1.Items.Count)
        Assert.Equal("PA0XYZ", MainWindow().txtCallsign.Text)
        Assert.Equal("JO22AB", MainWindow().txtLocator.Text)
        Assert.Equal(128D, MainWindow().nudPacketLength.Value)
        Assert.Equal("RMSPacket", Sitedata.StartupMode)
        ' Program paths join the registered install folder and the program folder with a
        ' backslash.
        Assert.Equal(strRoot & "\paclink", ProgramPaths.Paclink)
        Assert.Equal(Color.LightGreen, MainWindow().lblFolderPaclink.BackColor)
    End Sub

    <Fact>
    Public Sub EmailClientsAreFoundInTheProgramFilesOfA32BitWindows()
        ' Under Mono a Windows path is one file name in the current folder; touch makes it as it is spelled.
        Dim strClient As String = "C:\Program Files\Mozilla Thunderbird\thunderbird.exe"
        ' On a Unix host the backslashes are part of one file name, so touch creates a file named
        ' exactly as spelled.
        Process.Start("touch", """" & strClient & """").WaitForExit()
        ' The architecture is set only around Install, and the Finally block clears it and deletes
        ' the file even if Install throws.
        Environment.SetEnvironmentVariable("PROCESSOR_ARCHITECTURE", "x86")
        Try
            Install()
        Finally
            Environment.SetEnvironmentVariable("PROCESSOR_ARCHITECTURE", Nothing)
            File.Delete(strClient)
        End Try
        ' Client entry 2 must be discovered, with its folder as ProgramPath.
        Assert.True(EmailClients(2).Discovered)
        Assert.Equal("C:\Program Files\Mozilla Thunderbird", EmailClients(2).ProgramPath)
    End Sub
End Class
