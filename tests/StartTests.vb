Public Class StartTests
    <Fact>
    Public Sub InitAppFillsTheMainWindowFromTheIniFile()
        Dim strRoot As String = Install("[Configurations]" & vbCrLf & "Default=FIELD" & vbCrLf & "ConfigList=Default,FIELD" & vbCrLf & _
            "[FIELD_Settings]" & vbCrLf & "Winlink Startup Mode=RMSPacket" & vbCrLf & "Callsign=PA0XYZ" & vbCrLf & "Locator=JO22AB" & vbCrLf & _
            "[FIELD_PacketRadio_Parameters]" & vbCrLf & "PacketLenght=128" & vbCrLf)
        Assert.Equal("FIELD", MainWindow().ComboBox1.Text)
        Assert.Equal(2, MainWindow().ComboBox1.Items.Count)
        Assert.Equal("PA0XYZ", MainWindow().txtCallsign.Text)
        Assert.Equal("JO22AB", MainWindow().txtLocator.Text)
        Assert.Equal(128D, MainWindow().nudPacketLength.Value)
        Assert.Equal("RMSPacket", Sitedata.StartupMode)
        Assert.Equal(strRoot & "\paclink", ProgramPaths.Paclink)
        Assert.Equal(Color.LightGreen, MainWindow().lblFolderPaclink.BackColor)
    End Sub
End Class
