Public Class IniFileTests
    <Fact>
    Public Sub Smoke()
        Dim strFile As String = Path.GetTempFileName()
        Dim ini As New IniFile(strFile)
        ini.WriteString("A b", "C d", "x")
        Assert.Equal("x", ini.GetString("a B", "c D", ""))
    End Sub
End Class
