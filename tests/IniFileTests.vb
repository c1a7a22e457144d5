''' <summary>
''' Tests of IniFile on a temporary file: case-insensitive names with spaces, defaults for a missing
''' file, section, key or non-number, writes that keep the other lines, and a write that creates the
''' file.
''' </summary>
Public Class IniFileTests
    ''' <summary>
    ''' xUnit makes a new instance for each test, so each test gets its own file.
    ''' </summary>
    Private ReadOnly strFile As String = Path.GetTempFileName()

    <Fact>
    Public Sub NamesMatchWithoutCaseAndMayHoldSpaces()
        File.WriteAllText(strFile, "[Port 1 Properties]" & vbCrLf & "Packet Length = 128" & vbCrLf)
        Dim ini As New IniFile(strFile)
        Assert.Equal("128", ini.GetString("PORT 1 properties", "packet LENGTH", "x"))
        Assert.Equal(128, ini.GetInteger("port 1 properties", "Packet Length", 0))
    End Sub

    <Fact>
    Public Sub MissingFileSectionOrKeyGivesTheDefault()
        ' The ".none" suffix names a file that does not exist.
        Assert.Equal("d", New IniFile(strFile & ".none").GetString("S", "K", "d"))
        File.WriteAllText(strFile, "[S]" & vbCrLf & "K=v" & vbCrLf & "N=abc" & vbCrLf)
        Dim ini As New IniFile(strFile)
        Assert.Equal("d", ini.GetString("T", "K", "d"))
        Assert.Equal("d", ini.GetString("S", "L", "d"))
        ' "abc" does not parse as an integer, so the default 7 is returned.
        Assert.Equal(7, ini.GetInteger("S", "N", 7))
    End Sub

    <Fact>
    Public Sub WritesReplaceInPlaceAndKeepTheOtherLines()
        File.WriteAllText(strFile, "; comment" & vbCrLf & "[A]" & vbCrLf & "One=1" & vbCrLf & "Two=2" & vbCrLf & vbCrLf & "[B]" & vbCrLf & "Three=3" & vbCrLf)
        Dim ini As New IniFile(strFile)
        ini.WriteString("a", "one", "first")
        ini.WriteInteger("A", "Four", 4)
        ini.WriteString("C", "Five", "True")
        ' The key keeps the case it was written with. Four goes after Two, before the blank line,
        ' and the new section C follows one blank line.
        Assert.Equal(New String() {"; comment", "[A]", "one=first", "Two=2", "Four=4", "", "[B]", "Three=3", "", "[C]", "Five=True"}, File.ReadAllLines(strFile))
    End Sub

    <Fact>
    Public Sub WriteCreatesTheFile()
        File.Delete(strFile)
        Call New IniFile(strFile).WriteString("S", "K", "v")
        Assert.Equal("v", New IniFile(strFile).GetString("S", "K", ""))
    End Sub
End Class
