Imports System.IO

Public Class ErweitertForm
    'Initfileobjekt initialisieren
    Private _ini As IniSettings
    Private _iniPartner As IniPartner

    Public Sub New(ByVal inidatei As String, ByVal iniPartner As String, ByVal logpfad As String)

        ' Dieser Aufruf ist für den Windows Form-Designer erforderlich.
        InitializeComponent()

        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.

        _ini = New IniSettings(inidatei, logpfad)
        _iniPartner = New IniPartner(iniPartner, logpfad)


    End Sub

#Region "Generelles"


    ''' <summary>
    ''' Formular schließen
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btSchließen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btSchließen.Click
        Me.Close()
    End Sub

    Private Sub llblShop_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llblShop.LinkClicked
        llblShop.LinkVisited = True
        Process.Start("http://shop.vendor.example/index.php4")
    End Sub

    ''' <summary>
    ''' Formload
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Icon setzen
        Me.Icon = System.Drawing.Icon.FromHandle(My.Resources.Programmsymbol().GetHicon)

        'Comboboxwerte setzen
        cmbBestellPaket.SelectedIndex = 0
        ' Mono's TextBox has its own default ContextMenu, which would win over cmsTextbausteine.
        txtTextbausteine.ContextMenu = Nothing

        'Textbausteine laden


        LadeTextbausteine()

        'INIfile auslesen
        txtProxyPasswort.Text = _ini.ProxyPw
        txtProxyPort.Text = _ini.ProxyPort
        txtProxyServer.Text = _ini.ProxyServer
        txtProxyUser.Text = _ini.ProxyUser
        txtAntwortMail.Text = _ini.KdMailAdr
        ' Without a stored password the designer prompt texts remain in the login fields.
        If _ini.SavePassword Then
            cbPWSpeichern.Checked = True
            txtUsername.Text = _ini.User
            txtPasswort.Text = _ini.Password
        End If

        ' Assigning Checked raises no Click, so the enable logic of the proxy Click handlers does
        ' not run during loading.
        cbProxyDefault.Checked = _ini.ProxyDefault
        cbProxyManuell.Checked = _ini.ProxyIndividuel

        loglesen()

        ' This mirrors cbPWSpeichern_CheckedChanged. That handler only fires when the value
        ' actually changes, so it does not run when SavePassword is false.
        If cbPWSpeichern.Checked Then
            txtUsername.Enabled = True
            txtPasswort.Enabled = True
        Else
            txtUsername.Enabled = False
            txtPasswort.Enabled = False
        End If

        ' Setting this to true raises CheckedChanged and enables saving; the reset below undoes
        ' that.
        cbAbsenderVerwenden.Checked = _ini.AbsenderAktiv

        ' All three items and their second subitem must exist before lvaktualisieren, which
        ' indexes Items(0..2) and SubItems(1) directly.
        With lvAbsender
            .Items.Add("Absender 1")          'Index = 0
            .Items.Add("Absender 2")          'Index = 1
            .Items.Add("Absender 3")          'Index = 2

            .Items(0).SubItems.Add(_ini.Absender1)
            .Items(1).SubItems.Add(_ini.Absender2)
            .Items(2).SubItems.Add(_ini.Absender3)
        End With

        lvaktualisieren()

        LadePartnerwerte()

        ' Loading fields and checkboxes above raises the TextChanged and CheckedChanged handlers,
        ' and those enable both save buttons. These two resets must stay after all loading so the
        ' dialog opens with nothing marked as changed.
        btPWSpeichern.Enabled = False
        btSpeichern.Enabled = False
        ' This replaces the designer placeholder with the four-part assembly version.
        lblVersion.Text = "Version " & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & "." & My.Application.Info.Version.Revision & ", 2015"


    End Sub

#End Region

#Region "Textbausteine"

    Private Sub MenuItemEinfügen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EinfügenToolStripMenuItem.Click
        txtTextbausteine.Paste()
    End Sub
    Private Sub MenuItemKopieren_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KopierenToolStripMenuItem.Click
        txtTextbausteine.Copy()
    End Sub
    Private Sub MenuItemAusschneiden_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AusschneidenToolStripMenuItem.Click
        txtTextbausteine.Cut()
    End Sub

    Private Sub cmsTextbausteine_PreviewKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs) Handles cmsTextbausteine.PreviewKeyDown
        If e.KeyCode = Keys.Enter AndAlso ToolStripComboBox1.SelectedItem IsNot Nothing Then
            Dim start As Integer = txtTextbausteine.SelectionStart
            ' Setting Text resets the caret, so the insert position is captured first. The
            ' placeholder is the selected variable wrapped in "[" on both sides.
            txtTextbausteine.Text = txtTextbausteine.Text.Insert(start, "[" & ToolStripComboBox1.SelectedItem & "[")
            ' Places the caret after the inserted text: the name length plus the two brackets. For
            ' example, "Firma" inserted at 10 gives "[Firma[" and a caret at 17.
            txtTextbausteine.SelectionStart = start + ToolStripComboBox1.SelectedItem.ToString.Length + 2
        End If
    End Sub

    Private Sub ToolStripComboBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ToolStripComboBox1.KeyDown

        If e.KeyCode = Keys.Enter AndAlso ToolStripComboBox1.SelectedItem IsNot Nothing Then
            Dim start As Integer = txtTextbausteine.SelectionStart
            txtTextbausteine.Text = txtTextbausteine.Text.Insert(start, "[" & ToolStripComboBox1.SelectedItem & "[")
            txtTextbausteine.SelectionStart = start + ToolStripComboBox1.SelectedItem.ToString.Length + 2
        End If
    End Sub

    Private Sub txtTextbausteine_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTextbausteine.KeyPress
        ' KeyPress delivers Ctrl+A, C, V and X as control characters 1, 3, 22 and 24. Setting
        ' Handled stops the default processing of these characters.
        If e.KeyChar = Convert.ToChar(1) Then ' CTRL+A
            txtTextbausteine.SelectAll()
            ' Disable beep
            e.Handled = True
        End If
        If e.KeyChar = Convert.ToChar(3) Then ' CTRL+C for Copy
            txtTextbausteine.Copy()
            e.Handled = True
        End If

        If e.KeyChar = Convert.ToChar(22) Then ' CTRL+V for Paste
            txtTextbausteine.Paste()
            e.Handled = True
        End If

        If e.KeyChar = Convert.ToChar(24) Then ' CTRL+X for Cut
            txtTextbausteine.Cut()
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Tätigkeiten bei Text change in txtTextbausteine 
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub txtTextbausteine_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTextbausteine.TextChanged
        'Bearbeiten der Label
        lblZeichen.Text = "max 320 Zeichen [ " & txtTextbausteine.Text.Length

        ' With more than 18 lines a vertical scroll bar is shown; otherwise none.
        If txtTextbausteine.Lines.Length > 18 Then
            txtTextbausteine.ScrollBars = ScrollBars.Vertical
        Else
            txtTextbausteine.ScrollBars = ScrollBars.None
        End If

        ' Without a selected text block there is nothing to save the text into.
        btTBSpeichern.Enabled = cmbTextbausteine.SelectedItem IsNot Nothing
    End Sub
    ''' <summary>
    ''' Tätigkeiten bei änderung der combobox
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cmbTextbausteine_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbTextbausteine.SelectedIndexChanged
        Textbausteinladen()
    End Sub

    ''' <summary>
    ''' Laden eines gespeicherten Textbausteins, bei Bedarf Neuanlegen eines "Platzhalters"
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Textbausteinladen()
        If cmbTextbausteine.Items.Count <> 0 Then

            Dim ant As New Textbaustein(_ini.XmlPath, _ini.LogPfad)
            ' Combo entries hold a display name padded with 150 spaces, then "|" and the ID, as
            ' Textbaustein.Liste gives them. Split("|")(1) passes the ID, so "Gruss" + 150 spaces +
            ' "|12" yields "12".
            txtTextbausteine.Text = ant.Text(cmbTextbausteine.SelectedItem.Split("|")(1))
        Else
            'falls keine Textbausteine vorhanden sind
            txtTextbausteine.Clear()

        End If
        ' This must follow the Text assignment, because txtTextbausteine_TextChanged enables
        ' saving on every change, including this programmatic load.
        btTBSpeichern.Enabled = False

    End Sub

    ''' <summary>
    ''' Fügt gespeicherte Textbausteine in cmbox hinz und lädt die Textbausteine neu in den UserForm 
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub LadeTextbausteine()

        Dim ant As New Textbaustein(_ini.XmlPath, _ini.LogPfad)

        'Speichern des letzten Eintrags
        Dim last As String = cmbTextbausteine.SelectedItem

        'Leeren der Textbausteinfelder
        cmbTextbausteine.Items.Clear()

        'Einlesen der Textbausteine in Liste
        For Each name As String In ant.Liste()
            'Hinzufügen in Cmbox
            cmbTextbausteine.Items.Add(name)
        Next

        'Nur Falls Textbausteine vorhanden sind
        If cmbTextbausteine.Items.Count <> 0 Then

            'Falls last nicht gelöscht ist 
            If cmbTextbausteine.FindString(last) <> -1 Then
                ' FindString matches by prefix, ignoring case, not by exact text.
                cmbTextbausteine.SelectedItem = last
            Else
                '0 Elemnt Anzeigen
                cmbTextbausteine.SelectedIndex = 0
            End If

        End If
        'Text neu laden
        Textbausteinladen()

        ' Deleting is possible only while an entry is selected, and there is none when the list is
        ' empty.
        If cmbTextbausteine.SelectedItem Is Nothing Then
            btTBLoeschen.Enabled = False
        Else
            btTBLoeschen.Enabled = True
        End If


    End Sub

    ''' <summary>
    ''' Speichern des geänderten Textbausteins
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btTBSpeichern_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btTBSpeichern.Click
        Dim ant As New Textbaustein(_ini.XmlPath, _ini.LogPfad)
        ' The key is taken as in Textbausteinladen. On failure the error is logged and the save
        ' button stays enabled, so saving can be retried.
        If ant.Aendern(txtTextbausteine.Text, cmbTextbausteine.SelectedItem.Split("|")(1)) Then
            'Das keine speicherungsbedarf mehr vorhanden ist
            btTBSpeichern.Enabled = False
        Else
            ErrorLogger.Fehler(_ini.LogPfad, "Fehler beim Versuch den Textbaustein zu speichern", False)
        End If
    End Sub
    ''' <summary>
    ''' Neuen Textbaustein anlegen
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btTBNeu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btTBNeu.Click
        'Programmieren der NeuAnlage eines Textbausteins
        Dim ant As New NeuTextbaustein(_ini.XmlPath, _ini.LogPfad)

        If ant.ShowDialog = DialogResult.OK Then

            ' The list is reloaded first so the new entry exists before it is selected. The entries
            ' carry the padding and the ID, so the entry is found by pattern.
            LadeTextbausteine()
            For Each value In cmbTextbausteine.Items
                If value Like ant.baustein & New String(" "c, 150) & "|*" Then
                    cmbTextbausteine.SelectedItem = value
                End If
            Next

        End If

    End Sub
    ''' <summary>
    ''' Löschen eines Textbausteins aus der XML Datei
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btTBLoeschen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btTBLoeschen.Click
        ' The display name is the part before the 150-space padding, the same layout that
        ' Textbausteinladen relies on.
        If MessageBox.Show("Soll der Textbaustein " & cmbTextbausteine.SelectedItem.Split(New String(" "c, 150))(0) & " gelöscht werden?", cmbTextbausteine.SelectedItem.Split(New String(" "c, 150))(0) & "Textbaustein löschen", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = DialogResult.Yes Then
            Dim tb As New Textbaustein(_ini.XmlPath, _ini.LogPfad)
            If Not tb.Loeschen(cmbTextbausteine.SelectedItem.Split("|")(1)) Then
                MessageBox.Show("Löschen war nicht erfolgreich." & vbNewLine & "Prüfen der XML Datei und Log notwendig.", "INFO", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
            ' The list is reloaded even after a failed delete so it matches the stored file.
            LadeTextbausteine()
        End If
    End Sub

#End Region

#Region "Proxy"

    ''' <summary>
    ''' checkbox cbProxyManuell checked changed
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cbProxyManuell_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbProxyManuell.Click
        'Checkboxproxymanually_changed
        btSpeichern.Enabled = True
        ' Manual and browser-default proxy are mutually exclusive. The Click event is used instead
        ' of CheckedChanged, so the programmatic Checked assignments here, in cbProxyDefault_Click
        ' and in Form1_Load do not re-enter these handlers.
        If cbProxyManuell.Checked Then
            txtProxyPasswort.Enabled = True
            txtProxyPort.Enabled = True
            txtProxyServer.Enabled = True
            txtProxyUser.Enabled = True
            cbProxyDefault.Checked = False
        Else
            txtProxyPasswort.Enabled = False
            txtProxyPort.Enabled = False
            txtProxyServer.Enabled = False
            txtProxyUser.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Abspeicherungsmethode für Proxy
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btSpeichern_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btSpeichern.Click
        'Proxyeinstellungsspeicherung
        _ini.AbsenderAktiv = cbAbsenderVerwenden.Checked
        _ini.KdMailAdr = txtAntwortMail.Text

        _ini.ProxyIndividuel = cbProxyManuell.Checked
        _ini.ProxyDefault = cbProxyDefault.Checked

        ' Server, port, user and password are written only in manual mode. Otherwise the stored
        ' values are left as they are.
        If cbProxyManuell.Checked Then

            _ini.ProxyIndividuel = True
            _ini.ProxyPw = txtProxyPasswort.Text
            ' CInt throws on empty or non-numeric text. The settings after this line are then not
            ' written, and btSpeichern stays enabled.
            _ini.ProxyPort = CInt(txtProxyPort.Text)
            _ini.ProxyServer = txtProxyServer.Text
            _ini.ProxyUser = txtProxyUser.Text
        End If


        ' SavePassword is also written by btPWSpeichern_Click, so either button can change it.
        _ini.SavePassword = cbPWSpeichern.Checked

        btSpeichern.Enabled = False

    End Sub

    ''' <summary>
    ''' This runs on every click, including unchecking, so the manual fields are always disabled and
    ''' manual mode is cleared.
    ''' </summary>
    Private Sub cbProxyDefault_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbProxyDefault.Click
        btSpeichern.Enabled = True

        txtProxyPasswort.Enabled = False
        txtProxyPort.Enabled = False
        txtProxyServer.Enabled = False
        txtProxyUser.Enabled = False
        cbProxyManuell.Checked = False
    End Sub

#End Region

#Region "Absenderadressen"

    ''' <summary>
    ''' BDoppelklick etc, doppelter mausklick
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub lvAbsender_ItemActivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvAbsender.ItemActivate
        ' The selected index is zero-based, so adding 1 gives the sender number 1 to 3.
        Dim neudlg As New Absender((lvAbsender.SelectedIndices.Item(0)) + 1, _ini.DateiPfad, _ini.LogPfad)

        neudlg.ShowDialog()
        ' The list is refreshed from _ini whatever the dialog result.
        lvaktualisieren()
        btSpeichern.Enabled = True
    End Sub

    ''' <summary>
    ''' cbAbsenderVerwenden checked changed
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cbAbsenderVerwenden_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbAbsenderVerwenden.CheckedChanged
        btSpeichern.Enabled = True

    End Sub

#End Region

#Region "Lizenzdaten"

    Private Sub btPWSpeichern_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btPWSpeichern.Click

        _ini.SavePassword = cbPWSpeichern.Checked

        ' When unchecked, only the flag is stored, and user and password are left unchanged.
        If cbPWSpeichern.Checked Then
            _ini.User = txtUsername.Text
            _ini.Password = txtPasswort.Text
        End If
        btPWSpeichern.Enabled = False
    End Sub

    Private Sub cbPWSpeichern_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbPWSpeichern.CheckedChanged
        If cbPWSpeichern.Checked Then
            txtUsername.Enabled = True
            txtPasswort.Enabled = True
        Else
            txtUsername.Enabled = False
            txtPasswort.Enabled = False
        End If
        btPWSpeichern.Enabled = True
    End Sub

    Private Sub txtPasswort_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPasswort.TextChanged
        btPWSpeichern.Enabled = True
    End Sub

    Private Sub txtUsername_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtUsername.TextChanged
        btPWSpeichern.Enabled = True
    End Sub

#End Region

#Region "Über"

    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        Process.Start("http://www.vendor.example")
    End Sub

#End Region

#Region "Aktualisierungsmethoden"

    ''' <summary>
    ''' Setzt die Werte in die Listview ein
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub lvaktualisieren()
        With lvAbsender
            .Items(0).SubItems.Item(1).Text = _ini.Absender1
            .Items(1).SubItems.Item(1).Text = _ini.Absender2
            .Items(2).SubItems.Item(1).Text = _ini.Absender3
        End With
    End Sub

#End Region

#Region "Bestellungen"
    ''' <summary>
    ''' Wiegen der Werte und Versenden von Bestellmail
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btBestellen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btBestellen.Click
        ' Each exit path below must restore the default cursor.
        Me.Cursor = Cursors.WaitCursor
        'Bestellvorgang durchwiegen
        If txtBestellFirma.Text = String.Empty Then
            MessageBox.Show(" Bitte geben Sie in das Textfeld Firma eine Firma ein." & vbNewLine & "Dieses Feld wird für den Bestellvorgang benötigt.", "Firma benötigt", MessageBoxButtons.OK, MessageBoxIcon.Information)
            txtBestellFirma.Focus()
            Me.Cursor = Cursors.Default
            Exit Sub
        End If
        If txtBestellEmail.Text = String.Empty Then
            MessageBox.Show(" Bitte geben Sie eine Emailadresse ein, damit eine ordnungsgemäße Bestellung an uns weitergeleitet werden kann. ", "E-Mailadresse benötigt", MessageBoxButtons.OK, MessageBoxIcon.Information)
            txtBestellEmail.Focus()
            Me.Cursor = Cursors.Default
            Exit Sub
        End If
        Bestellversenden()
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Versenden der Bestellung von txtfeldern an vorgegeben Partner und Log
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Bestellversenden()
        ' Any exception while building or sending is logged and reported once. A single mail that
        ' fails to send is only logged and does not stop the other two.
        Try
            'Bestellmail verschicken 
            Dim mail As New Bestellmailsenden(_ini.LogPfad)
            Dim liste As New List(Of String)
            mail.HttpDateiPfad = "http://service.vendor.example/"
            mail.LokalerDateiPfad = _ini.LogPfad
            mail.Datum = System.DateTime.Now.ToString()
            mail.Firma = txtBestellFirma.Text
            mail.Vorname = txtBestellVName.Text
            mail.Nachname = txtBestellNName.Text
            mail.Kundenmail = txtBestellEmail.Text
            mail.Menge = cmbBestellPaket.Text
            mail.BemerkungKunde = txtBestellBemerkung.Text
            ' The partner data is read from the labels, so LadePartnerwerte must have run first.
            mail.PartnerFirma = lblAuftragName.Text
            mail.PartnerMail = lblAuftragMail.Text
            mail.PartnerWWWW = lblAuftragWebadr.Text
            mail.Kontonummer = _ini.User
            mail.Attachments = liste
            mail.GetVorlagenDateien()

            If Not mail.SendBscMail Then
                tools.Logger.Logschreiben("Hauptmail wurde nicht versendet")
            End If
            If Not mail.SendKundenmail Then
                tools.Logger.Logschreiben("Kundenmail wurde nicht versendet")
            End If
            If Not mail.SendPartnerMail Then
                tools.Logger.Logschreiben("Partnermail wurde nicht versendet")
            End If

        Catch ex As Exception
            tools.Logger.Logschreiben("Fehler beim Versuch eine Bestellung zuversenden: " & ex.Message)

            MessageBox.Show("Es ist ein Fehler beim Senden der Bestellung aufgetreten." & vbNewLine & "Bitte Versuchen Sie es zu einen späteren Zeitpunkt erneut!", "Fehler beim Senden der Bestellung", MessageBoxButtons.OK, MessageBoxIcon.Information)

        End Try


    End Sub

    ''' <summary>
    ''' Label für den Bestellvorgang auslesen 
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub LadePartnerwerte()
        'wenn keine Partnerdaten vorhanden sind, Standardwerte verwenden
        If _iniPartner.FIRMA = "" Then

            lblPartnerName.Text = "Example Company"
            lblPartnerMail.Text = "info@vendor.example"
            lblPartnerWebadr.Text = "http://www.vendor.example"
            lblAuftragName.Text = "Example Company"
            lblAuftragWebadr.Text = "http://www.vendor.example"
            lblAuftragMail.Text = "info@vendor.example"
        Else
            ' Only FIRMA decides between partner and default values; MAIL and Website are used as
            ' stored, even if empty.
            lblPartnerName.Text = _iniPartner.FIRMA
            lblPartnerMail.Text = _iniPartner.MAIL
            lblPartnerWebadr.Text = _iniPartner.Website
            lblAuftragName.Text = _iniPartner.FIRMA
            lblAuftragWebadr.Text = _iniPartner.Website
            lblAuftragMail.Text = _iniPartner.MAIL
        End If


    End Sub


#End Region
    
#Region "Protokoll"
    ''' <summary>
    ''' Aktualisieren Sie die Log. Aktualisiert sich nur, wenn die Registerkarte geöffnet ist
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        ' Index 2 is the Protokolle tab, which depends on the order of the tabs added to
        ' TabControl1.
        If TabControl1.SelectedIndex = 2 Then
            loglesen()
        End If
    End Sub

    ''' <summary>
    ''' Entfernt Eingabe in die Log. Nur lesen Möglich.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub txtLog_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtLog.KeyPress
        ' Every typed character is discarded, so the text only comes from loglesen.
        e.Handled = True
    End Sub

    ''' <summary>
    ''' Logeinträge auslesen 
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub loglesen()
        Dim logDatei As String = ""

        ' The path is LogPfad & year\month\day_log.txt, with month and day padded to two digits.
        ' Day 5 of month 3 gives "...\03\05_log.txt". LogPfad must end with a backslash because
        ' none is added.
        logDatei &= _ini.LogPfad & Date.Now.Year & "\"


        If Date.Now.Month < 10 Then

            logDatei &= "0"

        End If

        logDatei &= Date.Now.Month & "\"

        If Date.Now.Day < 10 Then

            logDatei &= "0"

        End If

        logDatei &= Date.Now.Day & "_log.txt"

        ' If today's file is missing, the previous log text is kept.
        If File.Exists(logDatei) Then

            Using sr As New StreamReader(logDatei)
                txtLog.Text = sr.ReadToEnd()
            End Using

        End If
        ' Moves the caret to the end so the newest entries are visible.
        txtLog.SelectionStart = txtLog.Text.Length
        txtLog.ScrollToCaret()
    End Sub

#End Region

    ''' <summary>
    ''' Link zur Homepage
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub PictureBox2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        Process.Start("www.vendor.example")
    End Sub

    ''' <summary>
    ''' Link zur Partnerhomepage
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub lblPartnerWebadr_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblPartnerWebadr.Click
        Process.Start("www.vendor.example")
    End Sub

    ''' <summary>
    ''' Mail an Partner senden
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub lblPartnerMail_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblPartnerMail.Click
        ' The mail link is built from the label text, so it follows the values set by
        ' LadePartnerwerte.
        Process.Start("mailto:" & lblPartnerMail.Text)
    End Sub

    Private Sub txtAntwortMail_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAntwortMail.TextChanged
        btSpeichern.Enabled = True
    End Sub
End Class
