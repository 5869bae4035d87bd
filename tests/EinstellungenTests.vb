Imports System.Net

Public Class EinstellungenTests

    ''' <summary>
    ''' The settings window is always the first step, cast to ErweitertForm; Weitere follow in the
    ''' order given for the dialogs that open afterwards. The list goes to MitDialogen, and its
    ''' result is handed back.
    ''' </summary>
    Private Shared Function Einstellungsfenster(ByVal haupt As torrelix.MainForm, ByVal Schritt As Action(Of torrelix.ErweitertForm), ByVal ParamArray Weitere As Action(Of Form)()) As List(Of String)
        Dim schritte As New List(Of Action(Of Form)) From {Sub(f) Schritt(CType(f, torrelix.ErweitertForm))}
        schritte.AddRange(Weitere)
        ' The gear picture in the main window opens the settings.
        Return MitDialogen(Sub() Klick(haupt.pbErweitert), schritte.ToArray)
    End Function

    <Fact>
    Public Sub Textbausteine_NeuAendernLoeschenUndEinfuegen()
        ' The steps after the first answer dialogs in the order they appear: the first
        ' NeuTextbaustein is cancelled, the second names the block "Gruss", and the last step
        ' answers Yes.
        Dim u As New Umgebung()
        Dim haupt As torrelix.MainForm = u.Hauptfenster()
        Einstellungsfenster(haupt,
            Sub(e)
                e.TabControl1.SelectedTab = e.Textbausteine
                e.btTBNeu.PerformClick()
                Assert.Single(e.cmbTextbausteine.Items)
                e.btTBNeu.PerformClick()
                ' The entry text is the name padded with 150 spaces, then "|" and a number. The
                ' expected value pins that whole format.
                Assert.Equal("Gruss" & New String(" "c, 150) & "|1", e.cmbTextbausteine.SelectedItem)
                e.txtTextbausteine.Text = "Viele Grüße, %VORNAME%"
                e.btTBSpeichern.PerformClick()
                ' Saving disables the save button, so a second click without changes does nothing.
                Assert.False(e.btTBSpeichern.Enabled)
                e.cmbTextbausteine.SelectedIndex = 0
                Assert.Equal("", e.txtTextbausteine.Text)
                e.btTBLoeschen.PerformClick()
                ' After index 0 is selected and deleted, the box shows the Gruss text, so index 0
                ' was the entry removed and Gruss remains.
                Assert.Equal("Viele Grüße, %VORNAME%", e.txtTextbausteine.Text)
                ' Enter in the variable box with no variable chosen inserts nothing.
                Ereignis(e.ToolStripComboBox1, "OnKeyDown", New KeyEventArgs(Keys.Enter))
                Assert.Equal("Viele Grüße, %VORNAME%", e.txtTextbausteine.Text)
                e.btSchließen.PerformClick()
            End Sub,
            Sub(f) CType(f, torrelix.NeuTextbaustein).btAbbrechen.PerformClick(),
            Sub(f)
                Dim n As torrelix.NeuTextbaustein = CType(f, torrelix.NeuTextbaustein)
                n.txtName.Text = "Gruss"
                n.btSpeichern.PerformClick()
            End Sub,
            Antwort(DialogResult.Yes))

        Assert.Single(haupt.tscbTextbausteine.Items)
        haupt.txtNachricht.Text = "Hallo! "
        ' Position 7 is right after "Hallo! " (seven characters), so the block is appended there.
        haupt.txtNachricht.SelectionStart = 7
        Ereignis(haupt.tscbTextbausteine, "OnKeyDown", New KeyEventArgs(Keys.Enter))
        Assert.Equal("Hallo! Viele Grüße, %VORNAME%", haupt.txtNachricht.Text)

        ' With every text block deleted, typed text has nowhere to be saved.
        Einstellungsfenster(haupt,
            Sub(e)
                e.TabControl1.SelectedTab = e.Textbausteine
                e.btTBLoeschen.PerformClick()
                e.txtTextbausteine.Text = "ohne Baustein"
                e.btTBSpeichern.PerformClick()
                ' Closes the window directly instead of through btSchließen.
                e.Close()
            End Sub,
            Antwort(DialogResult.Yes))
        haupt.Close()
    End Sub

    <Fact>
    Public Sub Einstellungen_WerdenGespeichertUndWiedergelesen()
        Dim u As New Umgebung()
        Dim haupt As torrelix.MainForm = u.Hauptfenster()
        Einstellungsfenster(haupt,
            Sub(e)
                Klick(e.cbProxyManuell)
                e.txtProxyServer.Text = "proxy.local"
                e.txtProxyPort.Text = "3128"
                e.txtProxyUser.Text = "pu"
                e.txtProxyPasswort.Text = "pp"
                e.txtAntwortMail.Text = "antwort@beispiel.de"
                e.cbAbsenderVerwenden.Checked = True
                e.lvAbsender.Items(1).Selected = True
                ' Activating row 1 opens the Absender dialog, answered by the second step with the
                ' number. The assert then finds it in that row's second column.
                Ereignis(e.lvAbsender, "OnItemActivate", EventArgs.Empty)
                Assert.Equal("01511234567", e.lvAbsender.Items(1).SubItems(1).Text)
                e.btSpeichern.PerformClick()
                e.TabControl1.SelectedTab = e.Lizenzdaten
                e.cbPWSpeichern.Checked = True
                e.txtUsername.Text = "anna"
                e.txtPasswort.Text = "neu123"
                e.btPWSpeichern.PerformClick()
                e.Close()
            End Sub,
            Sub(f)
                Dim a As torrelix.Absender = CType(f, torrelix.Absender)
                a.txtAbsender.Text = "01511234567"
                a.btSpeichern.PerformClick()
            End Sub)

        Dim ini As torrelix.IniSettings = u.Einstellungen()
        ' The number entered for row 1 is expected back as Absender2.
        Assert.Equal({"proxy.local", "3128", "pu", "pp", "antwort@beispiel.de", "01511234567", "neu123"}, {ini.ProxyServer, ini.ProxyPort.ToString, ini.ProxyUser, ini.ProxyPw, ini.KdMailAdr, ini.Absender2, ini.Password})
        Assert.True(ini.ProxyIndividuel AndAlso Not ini.ProxyDefault AndAlso ini.AbsenderAktiv AndAlso ini.SavePassword)
        ' IniSettings returns "neu123", yet the ini file must not contain that text, so the
        ' password is stored in another form.
        Assert.DoesNotContain("neu123", File.ReadAllText(u.Ini))

        ' A fresh window reads only the files, so matching values prove they were written and not
        ' just held by the first window.
        Dim wieder As New torrelix.ErweitertForm(u.Ini, u.PartnerIni, u.LogPfad)
        wieder.Show()
        Assert.Equal({"proxy.local", "3128", "antwort@beispiel.de", "01511234567", "anna", "neu123"}, {wieder.txtProxyServer.Text, wieder.txtProxyPort.Text, wieder.txtAntwortMail.Text, wieder.lvAbsender.Items(1).SubItems(1).Text, wieder.txtUsername.Text, wieder.txtPasswort.Text})
        Assert.True(wieder.cbProxyManuell.Checked AndAlso wieder.cbAbsenderVerwenden.Checked AndAlso wieder.cbPWSpeichern.Checked)
        wieder.Close()

        ' The main window offers the saved sender.
        Assert.Equal({"01511234567"}, haupt.cmbAbsender.Items.Cast(Of String).ToArray)
        Assert.True(haupt.cbAbsender.Checked)
        haupt.Close()
    End Sub

    <Fact>
    Public Sub Bestellen_SendetDreiMailsMitPlatzhaltern()
        Dim u As New Umgebung()
        Dim haupt As torrelix.MainForm = u.Hauptfenster()
        ' Four levels up from the test output folder to stubs/Bestellvorlagen, whose files the
        ' server hands out.
        Dim vorlagen As String = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", "..", "stubs", "Bestellvorlagen"))
        ' DefaultWebProxy is process-wide, so it is saved here and restored in the Finally even
        ' when a step fails. Otherwise later requests would go to a stopped server.
        Dim alterProxy As IWebProxy = WebRequest.DefaultWebProxy
        ' Each template comes slowly, so the order must wait for complete downloads.
        Using senke As New SmtpSenke(), server As New DateiServer(vorlagen) With {.Verzoegerung = 300}
            ' The vendor's service address in the program is reached through this machine's file server.
            WebRequest.DefaultWebProxy = New WebProxy(server.Adresse)
            Dim meldungen As List(Of String)
            Try
                meldungen = Einstellungsfenster(haupt,
                    Sub(e)
                        e.TabControl1.SelectedTab = e.Bestellen
                        e.txtBestellEmail.Text = "kunde@beispiel.de"
                        ' This first click, with only the e-mail address filled, gives the
                        ' missing-company message checked at meldungen(1); the second click, after
                        ' the name fields are filled, places the order.
                        e.btBestellen.PerformClick()
                        e.txtBestellFirma.Text = "Muster & Co GmbH"
                        e.txtBestellVName.Text = "Anna"
                        e.txtBestellNName.Text = "Muster"
                        e.txtBestellBemerkung.Text = "Bitte bis Freitag"
                        e.btBestellen.PerformClick()
                        e.Close()
                    End Sub)
            Finally
                WebRequest.DefaultWebProxy = alterProxy
            End Try
            Assert.StartsWith(" Bitte geben Sie in das Textfeld Firma eine Firma ein.", meldungen(1))
            Assert.Equal(2, meldungen.Count)
            ' Removing "=" plus CRLF undoes quoted-printable soft line breaks, so long lines can
            ' be matched whole.
            Dim mails As String() = senke.Nachrichten.Select(Function(m) m.Replace("=" & vbCrLf, "")).ToArray
            Assert.Equal(3, mails.Length)
            Dim bsc As String = mails.Single(Function(m) m.Contains("To: bestellung@localhost"))
            Assert.Contains("Subject: Neue Bestellung von Muster & Co GmbH (Konto anna)", bsc)
            Assert.Contains("Name: Anna Muster", bsc)
            Assert.Contains("Bemerkung: Bitte bis Freitag", bsc)
            ' The company name appears HTML-escaped here but plain in the subject above.
            Assert.Contains("Firma: Muster &amp; Co GmbH", bsc)
            ' These partner values are the defaults used when no partner ini exists, as the last
            ' test also shows for this environment.
            Assert.Contains("Partner: Example Company, info@vendor.example, http://www.vendor.example", bsc)
            Assert.Contains("Guten Tag Anna Muster,", mails.Single(Function(m) m.Contains("To: kunde@beispiel.de")))
            Assert.Contains("Ihr Kunde Muster & Co GmbH (Anna Muster, kunde@beispiel.de)", mails.Single(Function(m) m.Contains("To: info@vendor.example")))
        End Using
        haupt.Close()
    End Sub

    <Fact>
    Public Sub Protokoll_ZeigtHeutigeEintraege()
        Dim u As New Umgebung()
        Dim haupt As torrelix.MainForm = u.Hauptfenster()
        haupt.txtEmfaenger.Text = "12345"
        haupt.btSenden.PerformClick()
        Einstellungsfenster(haupt,
            Sub(e)
                e.TabControl1.SelectedTab = e.Protokolle
                Assert.Contains("Liste 'Adressen' erfolgreich mit Spalten erstellt", e.txtLog.Text)
                Assert.Contains("> 12345 < fehlerhafte Rufnummer", e.txtLog.Text)
                e.Close()
            End Sub)
        Assert.Empty(Umgebung.Ausgang())
        haupt.Close()
    End Sub

    <Fact>
    Public Sub Partner_AusConfigIniOderVorgaben()
        Dim u As New Umgebung()
        ' ORDERMAIL is present but empty.
        File.WriteAllLines(u.PartnerIni, {"[PARTNER]", "FIRMA=Partner KG", "MAIL=info@partner.example", "www=http://www.partner.example", "ORDERMAIL="})
        ' A 20×10 bitmap saved as logo.bmp in the environment folder. Its size is what identifies
        ' it in the picture box below.
        Using logo As New Drawing.Bitmap(20, 10)
            logo.Save(Path.Combine(u.Ordner, "logo.bmp"), Drawing.Imaging.ImageFormat.Bmp)
        End Using
        Dim haupt As torrelix.MainForm = u.Hauptfenster()
        Assert.Equal({"Partner KG", "info@partner.example", "http://www.partner.example"}, {haupt.lblPartnerName.Text, haupt.lblPartnerMail.Text, haupt.lblPartnerWebadr.Text})
        Assert.Equal(New Drawing.Size(20, 10), haupt.pbPartner.Image.Size)
        Einstellungsfenster(haupt,
            Sub(e)
                Assert.Equal({"Partner KG", "info@partner.example", "http://www.partner.example"}, {e.lblPartnerName.Text, e.lblAuftragMail.Text, e.lblAuftragWebadr.Text})
                e.Close()
            End Sub)
        haupt.Close()

        Dim ohne As New Umgebung()
        haupt = ohne.Hauptfenster()
        ' The default name keeps its trailing space.
        Assert.Equal("Dorremex EDV Services GbR ", haupt.lblPartnerName.Text)
        ' Without a partner there is no web address to open.
        Klick(haupt.lblPartnerWebadr)
        ' Without logo.bmp the picture is some other image, not the 20×10 one.
        Assert.NotEqual(New Drawing.Size(20, 10), haupt.pbPartner.Image.Size)
        Einstellungsfenster(haupt,
            Sub(e)
                Assert.Equal({"Example Company", "info@vendor.example"}, {e.lblPartnerName.Text, e.lblAuftragMail.Text})
                e.Close()
            End Sub)
        haupt.Close()
    End Sub

End Class
