Imports System.Net
Imports System.Net.Sockets
Imports System.Threading
Imports tools

''' <summary>
''' Tests the tools library class by class, using temporary files and a local HTTP server.
''' </summary>
Public Class ToolsTests

    Public Sub New()
        ' xUnit creates a new instance for each test, so the library is initialized before every
        ' test.
        Lizenztool.InitializeDLL("tools")
    End Sub

    <Fact>
    Public Sub TextDateiZeilenLesen_GibtZeilenUndLoeschtDatei()
        Dim datei As String = Path.Combine(NeuerOrdner(), "zeilen.txt")
        File.WriteAllText(datei, "eins" & vbCrLf & "zwei" & vbCrLf)
        Dim leser As New FileAndDir.TextDateiZeilenLesen(datei)
        Assert.Equal({"eins", "zwei"}, leser.TextZeilenList.ToArray)
        Assert.True(File.Exists(datei))
        leser.DateiLoeschen = True
        ' Once DateiLoeschen is set, reading the lines deletes the file; before that, reading
        ' leaves it in place.
        Assert.Equal(2, leser.TextZeilenList.Count)
        Assert.False(File.Exists(datei))

        Dim leer As String = Path.Combine(NeuerOrdner(), "leer.txt")
        File.WriteAllText(leer, "")
        ' An empty file gives an empty list.
        Assert.Empty(New FileAndDir.TextDateiZeilenLesen(leer).TextZeilenList)
    End Sub

    <Fact>
    Public Sub VersionsKontrolle_NurNeuereOnlineVersionMeldet()
        Dim datei As String = Path.Combine(NeuerOrdner(), "version.ini")
        File.WriteAllLines(datei, {"[System]", "CompanyName=Beispiel", "Version=1.10.0", "Setup=setup.exe", "Comment=Neu da"})
        Dim vk As New HttpFunctions.cHttpVersionsKontrolle()
        vk.VersionsDatei = datei
        vk.VersionsStandLokal = "1.9.5"
        ' Versions compare by numeric parts, so 1.10.0 counts as newer than 1.9.5.
        Assert.True(vk.NeueVersionVorhanden)
        Assert.Equal("Beispiel", vk.ProduktName)
        Assert.Equal("1.10.0", vk.VersionsStandOnline)
        Assert.Equal("setup.exe", vk.OnlineSetupDatei)
        Assert.Equal("Neu da", vk.MeldungsText)

        vk.VersionsStandLokal = "1.10"
        ' 1.10 equals 1.10.0 because a missing part counts as zero, so no update is reported.
        Assert.False(vk.NeueVersionVorhanden)

        vk.VersionsDatei = datei & ".fehlt"
        ' A missing version file reports no update and leaves the read values empty.
        Assert.False(vk.NeueVersionVorhanden)
        Assert.Equal("", vk.ProduktName)
        Assert.Equal("", vk.VersionsStandOnline)
    End Sub

    <Fact>
    Public Sub SmsHttpSend_GibtAntwortOderVerschluesseltenFehler()
        Dim port As Integer = FreierPort()
        Dim listener As New HttpListener()
        listener.Prefixes.Add("http://127.0.0.1:" & port & "/")
        listener.Start()
        Dim server As New Thread(Sub()
                                     For n As Integer = 1 To 3
                                         Dim ctx As HttpListenerContext = listener.GetContext()
                                         ' The reply is padded with leading spaces and a CRLF,
                                         ' which the asserts expect to be trimmed away.
                                         Dim antwort As Byte() = Text.Encoding.UTF8.GetBytes("  0|gesendet " & ctx.Request.QueryString("nr") & vbCrLf)
                                         ctx.Response.ContentLength64 = antwort.Length
                                         ctx.Response.OutputStream.Write(antwort, 0, antwort.Length)
                                         ctx.Response.Close()
                                     Next
                                 End Sub)
        server.Start()
        Try
            ' Each reply is released, so a third send to the same server still gets through.
            For nr As Integer = 41 To 43
                Assert.Equal("0|gesendet " & nr, HttpTools.SMS_HTTP_SEND("http://127.0.0.1:" & port & "/send?nr=" & nr, False, False, "", 0, "", ""))
            Next
        Finally
            ' Joining with a timeout keeps a failed send from hanging the test.
            server.Join(5000)
            listener.Stop()
        End Try

        ' A port just released by FreierPort has no listener, so the connection fails, and the
        ' error text comes back encrypted.
        Dim fehler As String = HttpTools.SMS_HTTP_SEND("http://127.0.0.1:" & FreierPort() & "/", False, False, "", 0, "", "")
        Assert.StartsWith("Fehler beim Verbindungsaufbau:", Utility.DeCryptNew(fehler))
    End Sub

    Private Shared Function FreierPort() As Integer
        ' Port 0 lets the system choose a free port, which is read back and released for the
        ' caller.
        Dim l As New TcpListener(IPAddress.Loopback, 0)
        l.Start()
        Dim port As Integer = CType(l.LocalEndpoint, IPEndPoint).Port
        l.Stop()
        Return port
    End Function

    <Fact>
    Public Sub IniLesenUndSchreiben_WieWindowsProfile()
        Dim datei As String = Path.Combine(NeuerOrdner(), "neu", "test.ini")
        Directory.CreateDirectory(Path.GetDirectoryName(datei))
        ' Missing file, then a write creates file, section and key.
        Assert.Equal("vorgabe", Utility.INI_Read("System", "User", "vorgabe", datei))
        Utility.INI_Write("System", "User", "anna", datei)
        Utility.INI_Write("Proxy", "ProxyPort", "8080", datei)
        Utility.INI_Write("system", "Password", "geheim", datei)
        Utility.INI_Write("SYSTEM", "user", "bernd", datei)
        ' Sections and keys match regardless of case. The section keeps its first spelling, while
        ' an overwritten key takes the spelling of the latest write and keeps its place. New keys
        ' are added at the end of their section.
        Assert.Equal({"[System]", "user=bernd", "Password=geheim", "[Proxy]", "ProxyPort=8080"}, File.ReadAllLines(datei))
        Assert.Equal("bernd", Utility.INI_Read("system", "USER", "", datei))
        Assert.Equal("x", Utility.INI_Read("Proxy", "User", "x", datei))
        Assert.Equal("x", Utility.INI_Read("Fehlt", "User", "x", datei))

        ' An empty value is a value, not the default.
        File.WriteAllLines(datei, {"[System]", "VerzeichnisPfad=", "; Kommentar", "KdMailAdr = a@b.de "})
        ' Even with Utility.eMustExist as the default, an empty value comes back as "".
        Assert.Equal("", Utility.INI_Read("System", "VerzeichnisPfad", Utility.eMustExist, datei))
        ' Comment lines are skipped, and spaces around the key and value are trimmed.
        Assert.Equal("a@b.de", Utility.INI_Read("System", "KdMailAdr", "", datei))

        ' The partner file's first lines have neither brackets nor "="; an older SMTP template has keys before any section.
        File.WriteAllLines(datei, {"PARTNER", "FIRMA", "MAIL"})
        ' Lines with neither brackets nor "=" do not start a section, so the lookup returns the
        ' default.
        Assert.Equal("", Utility.INI_Read("PARTNER", "FIRMA", String.Empty, datei))
        File.WriteAllLines(datei, {"; SMTP Einstellungen", "SmtpServer=", "SmtpUser="})
        Assert.Equal("", Utility.INI_Read("SMTP", "SmtpServer", String.Empty, datei))
        Utility.INI_Write("SMTP", "SmtpServer", "localhost", datei)
        ' After the write, the read returns the new value, and the keys already in the file stay
        ' where they were.
        Assert.Equal("localhost", Utility.INI_Read("SMTP", "SmtpServer", String.Empty, datei))
        Assert.Equal("SmtpUser=", File.ReadAllLines(datei)(2))
    End Sub

    <Fact>
    Public Sub Verschluesselung_IstSymmetrisch()
        Dim geheim As String = Utility.CryptNew("Pässwort 1")
        Assert.NotEqual("Pässwort 1", geheim)
        Assert.Equal("Pässwort 1", Utility.DeCryptNew(geheim))
        ' An empty string decrypts to an empty string, and an encrypted empty string round-trips.
        Assert.Equal("", Utility.DeCryptNew(""))
        Assert.Equal("", Utility.DeCryptNew(Utility.CryptNew("")))
    End Sub

    <Fact>
    Public Sub EMailUndVersionsRegeln()
        Assert.True(Utility.CheckEMail("kunde@beispiel.de"))
        ' A domain without a dot, an address without @ and the empty string are all rejected.
        Assert.False(Utility.CheckEMail("kunde@beispiel"))
        Assert.False(Utility.CheckEMail("kunde beispiel.de"))
        Assert.False(Utility.CheckEMail(""))
        ' A positive result means the second version is newer; 1.9 against 1.10 compares 9 with 10
        ' as numbers.
        Assert.True(Utility.VersionenVergleich("1.9", "1.10") > 0)
        Assert.True(Utility.VersionenVergleich("2.0.1", "2.0") < 0)
        Assert.Equal(0, Utility.VersionenVergleich("1.2", "1.2.0"))
    End Sub

    <Fact>
    Public Sub Logger_SchreibtHeutigeDateiDieLoglesenFindet()
        Dim ordner As String = NeuerOrdner() & "\"
        Logger.LogPfadFestlegen(ordner)
        Logger.Logschreiben("Eintrag eins")
        Logger.Logschreiben("Eintrag zwei")
        Dim heute As Date = Date.Now
        ' Log lines go to folder\yyyy\MM\dd_log.txt for the current date, and both calls append to
        ' that same file.
        Dim datei As String = Path.Combine(ordner.TrimEnd("\"c), heute.ToString("yyyy"), heute.ToString("MM"), heute.ToString("dd") & "_log.txt")
        Dim zeilen As String() = File.ReadAllLines(datei)
        Assert.Equal(2, zeilen.Length)
        ' Each line ends with a space and the logged text, after a prefix.
        Assert.EndsWith(" Eintrag eins", zeilen(0))
    End Sub

    <Fact>
    Public Sub Text2Html_KodiertUndBrichtUm()
        ' Text2Html escapes &, < and >, turns CRLF into <br> and wraps the result in size-2 and
        ' Arial font tags.
        Assert.Equal("<font size=""2""><font face=""Arial"">A &amp; B<br>&lt;C&gt;</font></font>",
                     HttpFunctions.HtmlFunctions.Text2Html("A & B" & vbCrLf & "<C>"))
    End Sub

End Class
