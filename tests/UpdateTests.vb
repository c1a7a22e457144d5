''' <summary>
''' Checks release detection against a local folder used as the download URL, which holds an
''' optional version.txt compared with the running assembly's version.
''' </summary>
Public Class UpdateTests
    Private Function Updater(ByVal strVersion As String) As clsUpdate
        Dim strDir As String = Path.Combine(Path.GetTempPath(), "brimetor-update-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(strDir)
        If strVersion IsNot Nothing Then File.WriteAllText(Path.Combine(strDir, "version.txt"), strVersion & vbLf)
        Return New clsUpdate With {.AppPath = GetType(clsUpdate).Assembly.Location, .DownloadURL = New Uri(strDir).AbsoluteUri}
    End Function

    <Fact>
    Public Sub NewerReleaseIsReported()
        Assert.Equal("1.0.1.0", Updater("1.0.1.0").NewVersion())
    End Sub

    <Fact>
    Public Sub EqualOlderOrUnreachableReleaseShowsNothing()
        ' Nothing writes no version.txt, the unreachable case. Process must then finish without
        ' throwing.
        For Each strVersion As String In {"1.0.0.0", "0.9.0.0", Nothing}
            Dim update As clsUpdate = Updater(strVersion)
            Assert.Equal("", update.NewVersion())
            update.Process()
        Next
    End Sub
End Class
