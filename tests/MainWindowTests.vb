''' <summary>
''' Checks single window features: the about box, the encrypted mail password, packet parameters
''' written to both the settings INI and the RMS packet file, help PDFs next to the binary, and the
''' folder colour checks. Every test except the help-file one starts from Install and reads its
''' results back through IniFile or the window's controls.
''' </summary>
Public Class MainWindowTests
    <Fact>
    Public Sub AboutBoxShowsTheAssemblyAndClosesOnOK()
        Install()
        Raise(MainWindow(), "AboutToolStripMenuItem_Click")
        ' The about box is the project's default form instance, so the OK handler hides the same
        ' object whose Visible was checked before.
        Dim about As AboutBox1 = Global.BrimeTor.My.MyProject.Forms.AboutBox1
        Assert.True(about.Visible)
        Assert.Equal("BrimeTor", about.lblProductName.Text)
        Assert.Equal("Version 1.0.0.0", about.lblVersion.Text)
        Assert.Equal("ExampleVendor", about.lblCompanyName.Text)
        Assert.Equal("Copyright © ExampleVendor", about.lblCopyright.Text)
        Raise(about, "btnOK_Click")
        Assert.False(about.Visible)
    End Sub

    <Fact>
    Public Sub PopAlertPasswordIsTheCryptOfTheEmailPassword()
        Dim strRoot As String = Install()
        MainWindow().txtEmailPW.Text = "mailpw42"
        blnSimulate = False
        ' Only the pop alert file is written here. The stored password must differ from the typed
        ' one and must decrypt back to it with the program's key.
        PopAlert(ProgramPaths.PopAlert & "\" & ProgramPaths.IniPopAlert)
        Dim strStored As String = New IniFile(strRoot & "/PopAlert/popalert.ini").GetString("POP3", "Password", "")
        Assert.NotEqual("mailpw42", strStored)
        Assert.Equal("mailpw42", Crypt.DeCrypt(strStored, "ENCRYPTION_KEY_PLACEHOLDER"))
    End Sub

    <Fact>
    Public Sub PacketLengthAndStreamsAreSavedAndWritten()
        Dim strRoot As String = Install()
        MainWindow().nudPacketLength.Value = 128
        MainWindow().nudMaxStreams.Value = 2
        ' Location, exercise and team are emptied, so the sign on holds just the call and the
        ' packet values.
        MainWindow().txtLocation.Text = "" : MainWindow().txtExercise.Text = "" : MainWindow().txtDARESteam.Text = ""
        ' IniWrite saves to the Default profile's sections. "PacketLenght" is the key name as the
        ' file spells it.
        IniWrite()
        Dim ini As New IniFile(cThisApp.strIniFilePath)
        Assert.Equal("128", ini.GetString("Default_PacketRadio_Parameters", "PacketLenght", ""))
        Assert.Equal("2", ini.GetString("Default_PacketRadio_Parameters", "MaxStreams", ""))
        Dim rms As IniFile = RmsPacketIni(strRoot)
        Assert.Equal("128", rms.GetString("Port 1 Properties", "Packet Length", ""))
        Assert.Equal("2", rms.GetString("Port 1 Properties", "Max Streams", ""))
        ' MF:4 keeps its default, while PL and MS follow the two changed fields.
        Assert.EndsWith(",PL:128,MF:4,MS:2", rms.GetString("Port 1 Properties", "Beacon Text", ""))
        Assert.Equal("Welkom, RMS MYCALL-10 , PL:128, MF:4, MS:2", rms.GetString("Port 1 Properties", "Sign On", ""))
    End Sub

    <Fact>
    Public Sub HelpDocumentsAreBesideTheProgram()
        ' The names that the User Manual and Release Notes handlers open, Dutch and English.
        For Each strName As String In {"_GebruikerHandleiding.pdf", "_usermanual.pdf", "_ReleaseNotes_NL.pdf", "_ReleaseNotes_EN.pdf"}
            ' Each file name is the product name plus a suffix, looked up in the test output
            ' folder.
            Dim strFile As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, Global.BrimeTor.My.MyProject.Application.Info.ProductName & strName)
            Assert.StartsWith("%PDF-", File.ReadAllText(strFile))
        Next
    End Sub

    <Fact>
    Public Sub ProgramLocationsTabChecksTheFolders()
        Dim strRoot As String = Install()
        Directory.Delete(strRoot & "/RMS Relay", True)
        ' A missing folder turns its label OrangeRed.
        CheckFolders()
        Assert.Equal(Color.OrangeRed, MainWindow().lblFolderRMSRelay.BackColor)
        Directory.CreateDirectory(strRoot & "/RMS Relay")
        ' Selecting the tab at index 3 leaves the colours unchanged even though the folder exists
        ' again; only index 4 reruns the check.
        Raise(MainWindow(), "TabControl1_Selected", New TabControlEventArgs(MainWindow().TabPage5, 3, TabControlAction.Selected))
        Assert.Equal(Color.OrangeRed, MainWindow().lblFolderRMSRelay.BackColor)
        Raise(MainWindow(), "TabControl1_Selected", New TabControlEventArgs(MainWindow().TabPage3, 4, TabControlAction.Selected))
        ' A folder that exists but is empty shows Orange, while the installed paclink folder shows
        ' LightGreen.
        Assert.Equal(Color.Orange, MainWindow().lblFolderRMSRelay.BackColor)
        Assert.Equal(Color.LightGreen, MainWindow().lblFolderPaclink.BackColor)
    End Sub
End Class
