''' <summary>
''' Checks the program's rule classes against files in a fresh Umgebung folder. IniSettings is
''' exercised on mainconfig.ini, SQLiteArbeit on list tables and recipients, and Textbaustein on
''' templates in an XML file. MainForm's private phone-number and placeholder routines are reached
''' through the Privat helper. Raw values are written straight into the INI with
''' tools.Utility.INI_Write to see how IniSettings reads malformed input back.
''' </summary>
Public Class RegelnTests

    <Fact>
    Public Sub IniSettings_ZahlenWahrheitswerteVerschluesseltesUndPfade()
        Dim u As New Umgebung()
        Dim ini As torrelix.IniSettings = u.Einstellungen()
        ' A port that was never written reads as 0.
        Assert.Equal(0, ini.ProxyPort)
        ini.ProxyPort = 8080
        Assert.Equal(8080, ini.ProxyPort)
        ' A fraction, a non-number and a value beyond Integer's range all read back as 0.
        For Each falsch As String In {"80.5", "abc", "99999999999"}
            tools.Utility.INI_Write("Proxy", "ProxyPort", falsch, u.Ini)
            Assert.Equal(0, ini.ProxyPort)
        Next

        ' "True" in any case and "1" count as true; "ja" and the empty string give False.
        For Each fall As Tuple(Of String, Boolean) In {Tuple.Create("True", True), Tuple.Create("1", True), Tuple.Create("TRUE", True), Tuple.Create("ja", False), Tuple.Create("", False)}
            tools.Utility.INI_Write("System", "SavePassword", fall.Item1, u.Ini)
            Assert.Equal(fall.Item2, ini.SavePassword)
        Next
        ini.SavePassword = True
        Assert.True(ini.SavePassword)

        ini.ProxyPw = "gehéim 1"
        Assert.Equal("gehéim 1", ini.ProxyPw)
        ' ProxyPw round-trips through the property but is stored encrypted, so the plain text,
        ' including its é, does not appear in the file.
        Assert.DoesNotContain("gehéim", File.ReadAllText(u.Ini))
        tools.Utility.INI_Write("System", "Password", "", u.Ini)
        ' An empty stored Password reads back as the empty string.
        Assert.Equal("", ini.Password)

        ' Both stored forms of the data folder, with and without the backslash, give the same paths.
        For Each ordner As String In {u.Daten, u.Daten & "\"}
            ini.VerzeichnisPfad = ordner
            ' Each path joins VerzeichnisPfad and a file or folder name with exactly one
            ' backslash, so "...\daten\" also gives "...\daten\sms-ware.db2" and not a doubled
            ' separator.
            Assert.Equal({u.Daten & "\sms-ware.db2", u.Daten & "\log\", u.Daten & "\LastUpdate.xml", u.Daten & "\offlineData.lzd"}, {ini.DBPfad, ini.LogPfad, ini.XmlPath, ini.LizenzPfad})
        Next
    End Sub

    <Fact>
    Public Sub SQLiteArbeit_NamenspruefungUndQuoting()
        Dim db As torrelix.SQLiteArbeit = New Umgebung().Datenbank()
        ' A name of letters, digits and an underscore passes; one with a space or with a semicolon
        ' fails.
        Assert.True(db.ValidTablenName("Kunden_2026"))
        Assert.False(db.ValidTablenName("Kunden 2026"))
        Assert.False(db.ValidTablenName("x;DROP TABLE Adressen"))
        ' A hyphen also makes the name invalid, and creating an existing list a second time
        ' returns False.
        Assert.False(db.ListeErstellen("Kunden-2026"))
        Assert.True(db.ListeErstellen("Kunden"))
        Assert.False(db.ListeErstellen("Kunden"))
        Assert.Equal({"Kunden"}, db.ListenListe().ToArray)

        ' Apostrophes are kept as typed; the row reads back as ID 1 followed by the five values,
        ' joined with "|".
        Assert.True(db.EmpfaengerErstellen("Kunden", "O'Neil", "", "Anna", "D'Arc", "0172"))
        Dim zeilen As Func(Of String()) = Function() db.dataset("Kunden").Tables(0).Rows.Cast(Of DataRow).Select(Function(r) String.Join("|", r.ItemArray)).ToArray
        Assert.Equal({"1|O'Neil||Anna|D'Arc|0172"}, zeilen())
        ' An ID that is not a plain number is refused by both change and delete.
        Assert.False(db.EmpfaengerAendern("Kunden", "x", "", "", "", "", "1 OR 1=1"))
        Assert.False(db.EmpfaengerLoeschen("Kunden", "1 OR 1=1"))
        Assert.True(db.EmpfaengerAendern("Kunden", "A'B", "Herr", "Bernd", "C'D", "0151", "1"))
        Assert.Equal({"1|A'B|Herr|Bernd|C'D|0151"}, zeilen())
        Assert.True(db.EmpfaengerLoeschen("Kunden", "1"))
        Assert.Empty(zeilen())
        ' After the table is dropped, TableExists reports False.
        Assert.True(db.TabelleLoeschen("Kunden"))
        Assert.False(db.TableExists("Kunden"))
    End Sub

    <Fact>
    Public Sub Textbaustein_IdsUndReihenfolge()
        Dim tb As New torrelix.Textbaustein(Path.Combine(NeuerOrdner(), "LastUpdate.xml"), NeuerOrdner() & "\")
        Assert.True(tb.XMLCheck())
        ' A new file gets one entry, "Leere Vorlage" with ID 0; each list entry pads the name with
        ' 150 spaces before the "|ID" suffix.
        Assert.Equal({"Leere Vorlage" & New String(" "c, 150) & "|0"}, tb.Liste.ToArray)
        Assert.Equal("", tb.Text("0"))
        Assert.True(tb.Neu("Eins"))
        Assert.True(tb.Neu("Zwei"))
        Assert.True(tb.Aendern("Text eins", "1"))
        Assert.Equal("Text eins", tb.Text("1"))
        Assert.True(tb.Loeschen("1"))
        ' Deleting an ID that does not exist returns False.
        Assert.False(tb.Loeschen("7"))
        ' The smallest free ID is taken again and the file stays sorted by ID.
        Assert.True(tb.Neu("Neu"))
        Assert.Equal({"Leere Vorlage|0", "Neu|1", "Zwei|2"}, tb.Liste.Select(Function(z) z.Replace(New String(" "c, 150), "")).ToArray)
        ' An unknown ID gives empty text, as ID 0 does.
        Assert.Equal("", tb.Text("9"))
    End Sub

    <Fact>
    Public Sub Rufnummern_UndPlatzhalter()
        Dim u As New Umgebung()
        Dim haupt As New torrelix.MainForm(u.Ini, u.PartnerIni, u.LogPfad)
        ' Expected results: a leading 0 becomes +49 for the 0172 and 0171 numbers, while the 0151
        ' and 030 numbers keep it. Spaces, hyphens, dots and brackets are dropped. A + number
        ' keeps its country code. The two short numbers, and the one beginning with 49 without +,
        ' give an empty string.
        For Each fall As String() In {({"01721234567", "+491721234567"}), ({"0171 1234567", "+491711234567"}), ({"0151-1234567", "01511234567"}),
                                      ({"(030) 1234.5678", "03012345678"}), ({"+491721234567", "+491721234567"}), ({"+43 664 1234567", "+436641234567"}), ({"12345", ""}), ({"0171234", ""}), ({"4930123456789", ""})}
            Assert.Equal(fall(1), Privat(haupt, "RufnummerEinarbeiten", fall(0)))
        Next
        haupt.txtNachricht.Text = "%ANREDE% %VORNAME% %NACHNAME%, %FIRMA%, %RUFNUMMER%, %HEUTE%"
        ' Each placeholder is replaced by its argument, and %HEUTE% by today's short date in the
        ' current culture.
        Assert.Equal("Frau Anna Muster, Muster GmbH, 0172, " & Date.Today.ToShortDateString, Privat(haupt, "NachrichtBelegen", "Muster GmbH", "Frau", "Anna", "Muster", "0172"))
        haupt.Dispose()
    End Sub

End Class
