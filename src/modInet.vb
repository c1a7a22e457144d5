Imports System.IO

Module modInet
    ''' <summary>
    ''' Filled by readEtcHosts with one record per hostname, so a hosts line that lists several
    ''' names gives several records with the same IP.
    ''' </summary>
    Public IPHosts() As IpHost_Struct
    ''' <summary>
    ''' Hosts-style text built by add_EtcHostRecord.
    ''' </summary>
    Public strEtcHost As String

    Public Structure IpHost_Struct
        Dim IP As String
        Dim FQDN As String
    End Structure

    ''' <summary>
    ''' Compares names without regard to case through LCase. Returns False when IPHosts has not been
    ''' filled.
    ''' </summary>
    Function InEtcHost(strHostname As String) As Boolean
        Dim EtcHostExists As Boolean = False
        Dim i As Integer

        If Not IPHosts Is Nothing Then
            For i = 0 To UBound(IPHosts)
                If LCase(IPHosts(i).FQDN) = LCase(strHostname) Then
                    EtcHostExists = True
                    Exit For
                End If
            Next
        End If
        Return EtcHostExists

    End Function

    ''' <summary>
    ''' Returns the IP of the first record whose name matches without regard to case, or "" when
    ''' there is no match or no list.
    ''' </summary>
    Function IPEtcHost(strHostname As String) As String
        Dim i As Integer
        Dim strResult As String = ""
        If Not IPHosts Is Nothing Then
            For i = 0 To UBound(IPHosts)
                If LCase(IPHosts(i).FQDN) = LCase(strHostname) Then
                    strResult = IPHosts(i).IP
                    Exit For
                End If
            Next
        End If
        Return strResult

    End Function

    ''' <summary>
    ''' Puts a tab between IP and hostname and a CRLF between records, so the first record gets no
    ''' leading line break.
    ''' </summary>
    Sub add_EtcHostRecord(strIP As String, strHostname As String)
        If strEtcHost = "" Then
            strEtcHost = strEtcHost & strIP & vbTab & strHostname
        Else
            strEtcHost = strEtcHost & vbCrLf & strIP & vbTab & strHostname
        End If

    End Sub


    ''' <summary>
    ''' Returns only the first address in the list, whatever its address family. An exception from a
    ''' failed lookup, or from indexing an empty list, gives "".
    ''' </summary>
    Function IPDNS(ByVal strHostname As String) As String
        Dim iphe As System.Net.IPHostEntry
        Dim ipa() As System.Net.IPAddress
        Dim sMessage As String

        Try
            iphe = System.Net.Dns.GetHostEntry(strHostname)
            ipa = iphe.AddressList
            sMessage = ipa(0).ToString
        Catch ex As Exception
            sMessage = ""
        End Try

        Return sMessage

    End Function
    ''' <summary>
    ''' Rebuilds IPHosts from the Windows hosts file on each call and returns a translated message
    ''' saying whether the file exists. A read error is swallowed, which keeps whatever records were
    ''' parsed before it.
    ''' </summary>
    Function readEtcHosts() As String

        Dim strFile As String = Environment.GetFolderPath(Environment.SpecialFolder.System)
        strFile = strFile & "\Drivers\Etc\Hosts"
        Dim sPath As String
        Dim line As String
        Dim words() As String
        Dim Laatste As Integer
        Dim i As Integer
        Dim c As Integer

        IPHosts = Nothing
        If My.Computer.FileSystem.FileExists(strFile) Then
            blnHostsFilePresent = True
            sPath = Language.Translate("Windows etc/hosts file exists")

            Try
                ' Open the file to read from.
                Using sr As New StreamReader(strFile)
                    Do While True
                        line = sr.ReadLine()
                        If line Is Nothing Then Exit Do
                        If Mid(line, 1, 1) = "#" Then
                            ' comment skip
                            Debug.Print("skipped comment " & line)
                        Else
                            words = WhiteSpaceTrim(Split(line, "#")(0)).Split(" "c)
                            Laatste = words.Count - 1
                            For i = 1 To Laatste
                                If IPHosts Is Nothing Then
                                    ' c is still 0 here, because it is a fresh local and this
                                    ' branch runs only for the first record.
                                    ReDim IPHosts(0)
                                Else
                                    c = UBound(IPHosts) + 1
                                    ReDim Preserve IPHosts(c)
                                End If
                                IPHosts(c).IP = words(0)
                                IPHosts(c).FQDN = words(i)
                            Next
                        End If
                    Loop
                    sr.Close()
                End Using
            Catch ex As Exception
            End Try

        Else
            blnHostsFilePresent = False
            sPath = Language.Translate("Windows etc/hosts file does not exist")
        End If

        Return sPath

    End Function


    ''' <summary>
    ''' Trims both ends, then replaces each run of spaces or tabs with a single space. For example,
    ''' "a &lt;tab&gt; b" becomes "a b".
    ''' </summary>
    Function WhiteSpaceTrim(str As String) As String
        str = str.Trim()
        Dim blhaschar As Boolean
        Dim i As Integer
        Dim l As Integer = str.Length()
        blhaschar = False
        Dim strresult = ""
        For i = 1 To l
            If Mid(str, i, 1) = vbTab Or Mid(str, i, 1) = " " Then
                If Not blhaschar Then
                    blhaschar = True
                    strresult = strresult & " "
                End If
            Else
                strresult = strresult & Mid(str, i, 1)
                blhaschar = False
            End If
        Next
        Return strresult
    End Function

    ''' <summary>
    ''' Downloads a public DNS lookup page and takes out the text after "A record found: ". Returns
    ''' "" on any error or when the marker is missing.
    ''' </summary>
    Function WebDNS(ByVal strHostname As String) As String
        Dim sURL As String
        Dim sFindstring As String
        Dim sHostCompleted As String
        Dim sHtml As String
        Dim iFind1 As Integer
        Dim iFind2 As Integer

        sFindstring = "A record found: "
        sHostCompleted = ""
        sURL = "http://www.dnswatch.info/dns/dnslookup?la=en&host=" + strHostname + "&type=A&submit=Resolve"
        Dim sMessage As String = String.Empty

        Try
            Dim webClient As New System.Net.WebClient
            sMessage = sURL
            Dim result As String = webClient.DownloadString(sMessage)
            'code inspekteren op de toegezegde waarde
            'string zoelen achter "A record found: "
            'het einde ervan heeft beginnen in een een  </div>
            iFind1 = InStr(result, sFindstring)
            If iFind1 > 0 Then
                sHostCompleted = Mid(result, iFind1 + Len(sFindstring))
                iFind2 = InStr(sHostCompleted, "</div>")
                If iFind2 > 0 Then
                    sHostCompleted = Mid(sHostCompleted, 1, iFind2 - 2)
                End If

            End If
        Catch webex As Net.HttpListenerException
            sHtml = "Error accessing " & sMessage & Chr(13) + Chr(10) & " - " & webex.Message
        Catch ex As Exception
            sHtml = "Error accessing " & sMessage & Chr(13) + Chr(10) & " - " & ex.Message
        End Try

        Return sHostCompleted

    End Function

End Module
