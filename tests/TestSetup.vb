Imports System.Net
Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Puts the program in the state that its start leaves it in: a fresh copy of the Winlink stand-in
''' install, registered as InstallPath, a fresh INI file, and init_app run as frmCheckEnv's load runs
''' it. Web addresses that the program calls are answered from memory instead of the network.
''' </summary>
Module TestSetup
    Public WebPages As New Dictionary(Of String, String)

    Private Class MemoryWeb
        Implements IWebRequestCreate
        Public Function Create(uri As Uri) As WebRequest Implements IWebRequestCreate.Create
            Dim strFile As String = Path.GetTempFileName()
            For Each kv As KeyValuePair(Of String, String) In WebPages
                If uri.ToString().StartsWith(kv.Key) Then File.WriteAllText(strFile, kv.Value) : Return WebRequest.Create(New Uri(strFile))
            Next
            Throw New WebException("no page for " & uri.ToString())
        End Function
    End Class

    Sub New()
        WebRequest.RegisterPrefix("http://www.radio-net.example/", New MemoryWeb)
        WebRequest.RegisterPrefix("http://www.dnswatch.info/", New MemoryWeb)
        ' The tests register their installs; the machine's own InstallPath comes back when they end.
        Dim original As Object = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\CALLANIA\Winlink", "InstallPath", Nothing)
        Dim restore As EventHandler =
            Sub()
                If original IsNot Nothing Then
                    My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\CALLANIA\Winlink", "InstallPath", original)
                Else
                    My.Computer.Registry.LocalMachine.OpenSubKey("SOFTWARE\CALLANIA\Winlink", True).DeleteValue("InstallPath", False)
                End If
            End Sub
        ' xunit runs the tests in an AppDomain of their own, which is unloaded at the end.
        AddHandler AppDomain.CurrentDomain.DomainUnload, restore
        AddHandler AppDomain.CurrentDomain.ProcessExit, restore
    End Sub

    ''' <summary>Runs init_app against a new stand-in install; returns the install folder.</summary>
    Function Install(Optional ByVal strIni As String = Nothing) As String
        Dim strRoot As String = Path.Combine(Path.GetTempPath(), "brimetor-test-" & Guid.NewGuid().ToString("N"))
        My.Computer.FileSystem.CopyDirectory(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "winlink"), strRoot)
        My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\CALLANIA\Winlink", "InstallPath", strRoot)
        Dim strIniPath As String = getAppDataPath() & "\BrimeTor.ini"
        If File.Exists(strIniPath) Then File.Delete(strIniPath)
        If strIni IsNot Nothing Then File.WriteAllText(strIniPath, strIni)
        init_app()
        ' Backups are named to the second; each test keeps its own, so that two tests in one second don't meet.
        cThisApp.strBackupFolder = strRoot & "-backups"
        Return strRoot
    End Function

    ''' <summary>The program's default instances of its windows.</summary>
    Function MainWindow() As frmMain
        Return Global.BrimeTor.My.MyProject.Forms.frmMain
    End Function

    Function CheckWindow() As frmCheckEnv
        Return Global.BrimeTor.My.MyProject.Forms.frmCheckEnv
    End Function

    ''' <summary>Picks a radio button as a click does, also when an earlier test left it checked.</summary>
    Sub Choose(ByVal button As RadioButton)
        button.Checked = False
        button.Checked = True
    End Sub

    ''' <summary>Runs a form's event handler as the control's event would.</summary>
    Sub Raise(ByVal form As Form, ByVal strHandler As String, Optional ByVal e As EventArgs = Nothing)
        form.GetType().GetMethod(strHandler, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(form, New Object() {form, If(e, EventArgs.Empty)})
    End Sub

    ''' <summary>Updates RMS Packet.ini from the current values; returns the file.</summary>
    Function RmsPacketIni(ByVal strRoot As String) As IniFile
        blnSimulate = False
        RMSPacket(ProgramPaths.RMSPacket & "\" & ProgramPaths.IniRMSPacket)
        Return New IniFile(strRoot & "/RMS Packet/RMS Packet.ini")
    End Function

    Function NewestLog(ByVal strPrefix As String) As String
        Dim files() As String = Directory.GetFiles(cThisApp.strLogFolder.Replace("\", "/"), strPrefix & "_*.txt")
        Array.Sort(files)
        Return File.ReadAllText(files(files.Length - 1))
    End Function
End Module
