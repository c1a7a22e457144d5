''' <summary>
''' Reads and writes INI files the way Windows does: [section] headers and key=value lines. Section
''' and key names match without regard to case and may hold spaces. A missing file, section or key
''' gives the default. A write creates the file, section or key as needed, replaces an existing
''' value in place and keeps every other line in its order.
''' </summary>
Public Class IniFile
    Private strPath As String

    Public Sub New(ByVal strFilename As String)
        strPath = strFilename
    End Sub

    Public Function GetString(ByVal strSection As String, ByVal strKey As String, ByVal strDefault As String) As String
        Dim lines As List(Of String) = ReadLines()
        Dim intLine As Integer = FindKey(lines, strSection, strKey)
        If intLine < 0 Then Return strDefault
        Return lines(intLine).Substring(lines(intLine).IndexOf("=") + 1).Trim()
    End Function

    Public Function GetInteger(ByVal strSection As String, ByVal strKey As String, ByVal intDefault As Integer) As Integer
        Dim intValue As Integer
        If Integer.TryParse(GetString(strSection, strKey, ""), intValue) Then Return intValue
        Return intDefault
    End Function

    Public Sub WriteString(ByVal strSection As String, ByVal strKey As String, ByVal strValue As String)
        Dim lines As List(Of String) = ReadLines()
        Dim strNewLine As String = strKey & "=" & strValue
        Dim intLine As Integer = FindKey(lines, strSection, strKey)
        If intLine >= 0 Then
            lines(intLine) = strNewLine
        Else
            Dim intSection As Integer = FindSection(lines, strSection)
            If intSection < 0 Then
                If lines.Count > 0 AndAlso lines(lines.Count - 1).Trim() <> "" Then lines.Add("")
                lines.Add("[" & strSection & "]")
                lines.Add(strNewLine)
            Else
                ' The new key goes after the last filled line of its section.
                Dim intInsert As Integer = intSection + 1
                For i As Integer = intSection + 1 To lines.Count - 1
                    If IsSectionHeader(lines(i)) Then Exit For
                    If lines(i).Trim() <> "" Then intInsert = i + 1
                Next
                lines.Insert(intInsert, strNewLine)
            End If
        End If
        System.IO.File.WriteAllText(strPath, String.Join(vbCrLf, lines) & vbCrLf)
    End Sub

    Public Sub WriteInteger(ByVal strSection As String, ByVal strKey As String, ByVal intValue As Integer)
        WriteString(strSection, strKey, CStr(intValue))
    End Sub

    Private Function ReadLines() As List(Of String)
        If Not System.IO.File.Exists(strPath) Then Return New List(Of String)
        Return New List(Of String)(System.IO.File.ReadAllLines(strPath))
    End Function

    Private Shared Function IsSectionHeader(ByVal strLine As String) As Boolean
        strLine = strLine.Trim()
        Return strLine.StartsWith("[") AndAlso strLine.EndsWith("]")
    End Function

    Private Shared Function FindSection(ByVal lines As List(Of String), ByVal strSection As String) As Integer
        For i As Integer = 0 To lines.Count - 1
            If IsSectionHeader(lines(i)) AndAlso String.Equals(lines(i).Trim().Trim("["c, "]"c).Trim(), strSection.Trim(), StringComparison.OrdinalIgnoreCase) Then Return i
        Next
        Return -1
    End Function

    Private Shared Function FindKey(ByVal lines As List(Of String), ByVal strSection As String, ByVal strKey As String) As Integer
        Dim intSection As Integer = FindSection(lines, strSection)
        If intSection < 0 Then Return -1
        For i As Integer = intSection + 1 To lines.Count - 1
            If IsSectionHeader(lines(i)) Then Exit For
            Dim intEquals As Integer = lines(i).IndexOf("=")
            If intEquals > 0 AndAlso String.Equals(lines(i).Substring(0, intEquals).Trim(), strKey.Trim(), StringComparison.OrdinalIgnoreCase) Then Return i
        Next
        Return -1
    End Function
End Class
