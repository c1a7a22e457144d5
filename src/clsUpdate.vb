''' <summary>
''' Checks for a newer release of this program. Process reads the released version from the plain
''' text file version.txt under DownloadURL and compares it with the file version of the program at
''' AppPath. Only a newer release is shown to the user; every other outcome goes to Debug.Print, so
''' the check can run unattended on a background thread.
''' </summary>
Public Class clsUpdate
    Public AppPath As String
    Public DownloadURL As String

    Public Sub Process()
        Dim strNewVersion As String = NewVersion()
        If strNewVersion = "" Then Exit Sub
        Dim strMessage As String = "A new version of " & Application.ProductName & " can be downloaded." & vbCrLf & _
            "Installed version: " & FileVersionInfo.GetVersionInfo(AppPath).FileVersion & vbCrLf & _
            "New version: " & strNewVersion & vbCrLf & DownloadURL
        ' The check runs on its own thread; the message is shown on the thread of the open window.
        If Application.OpenForms.Count > 0 Then
            Application.OpenForms(0).BeginInvoke(New MethodInvoker(Sub() MsgBox(strMessage, MsgBoxStyle.Information, cThisApp.strTitle)))
        End If
    End Sub

    ''' <summary>
    ''' Returns the released version when it is newer than the installed one, otherwise "".
    ''' </summary>
    Friend Function NewVersion() As String
        Dim verReleased As Version
        Try
            Dim strReleased As String = New System.Net.WebClient().DownloadString(DownloadURL & "/version.txt").Trim()
            verReleased = New Version(strReleased)
        Catch ex As Exception
            Debug.Print("Update check failed (" & DownloadURL & "): " & ex.Message)
            Return ""
        End Try
        Dim verInstalled As New Version(FileVersionInfo.GetVersionInfo(AppPath).FileVersion)
        If verReleased > verInstalled Then Return verReleased.ToString()
        Debug.Print("No newer version: installed " & verInstalled.ToString() & ", released " & verReleased.ToString())
        Return ""
    End Function
End Class
