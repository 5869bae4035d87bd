''' <summary>
''' Main window of an SMS sender: it shows recipient lists stored in SQLite in a grid, builds a
''' message with placeholders and text blocks, and sends it to one number or to every selected row
''' through the SMS gateway client. The constructor loads the two ini files, and Load then opens the
''' database from the settings path and fills the list box, grid, text blocks, senders, account
''' balance and partner box. Most dialogs opened from the menus are modal, and afterwards the form
''' reloads the list names and the grid so their changes show. Grid cells are read by position
''' through iniEnum.Spalten. The text in txtEmfaenger chooses between single and bulk sending:
''' SelectionChanged writes it and SMSsenden reads it.
''' </summary>
Public Class MainForm

    Dim Datenbank As SQLiteArbeit
    Dim Einstellungen As IniSettings
    Dim IniPartner As IniPartner

    ''' <summary>
    ''' The three paths are the system ini, the partner ini and the log folder. The settings objects
    ''' are built here, before Load, because Load reads DateiPfad, LogPfad and XmlPath from them.
    ''' </summary>
    Sub New(ByVal _iniSystem As String, ByVal _iniPartner As String, ByVal _logpfad As String)

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
        Einstellungen = New IniSettings(_iniSystem, _logpfad)
        ' The same log path is handed to both ini readers and, later, to every helper class and
        ' dialog.
        IniPartner = New IniPartner(_iniPartner, _logpfad)

    End Sub

    ''' <summary>
    ''' The order of steps matters here. The database needs Einstellungen.DateiPfad, and the list
    ''' box refresh needs the database. After the XML check fails, the form closes and none of the
    ''' later loading runs.
    ''' </summary>
    Private Sub MainForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Builds the window icon from the bitmap resource's icon handle.
        Icon = Drawing.Icon.FromHandle(My.Resources.Programmsymbol().GetHicon)
        Text = "sms ware  " & Application.ProductVersion

        'Datenbank starten
        Datenbank = New SQLiteArbeit(Einstellungen.DateiPfad, Einstellungen.LogPfad)

        ' This first refresh runs before AdressenPruefen, so on a new database the Adressen table
        ' may not be listed yet. The list box is refreshed again further down.
        cmbEmpfaengerListen_Aktualisieren()

        'Tabellen prüfen/anlegen
        AdressenPruefen()

        cmbAbsender.SelectedIndex = 0

        tools.Lizenztool.InitializeDLL("x")

        ' Sets the log folder for tools.Logger before anything is sent, because every send result
        ' is written through it.
        tools.Logger.LogPfadFestlegen(Einstellungen.LogPfad)

        'Setzt Variable in der Rechten Maustaste Combobox
        tscbVariablen.SelectedItem = "%ANREDE%"
        ' Mono's TextBox has its own default ContextMenu, which would win over cmsNachricht.
        txtNachricht.ContextMenu = Nothing

        'Xml Datei prüfen, gfs. Fehlermeldung ausgeben und Programm schließen
        If XmlPruefen() = False Then
            ' Closing inside Load ends the form without showing the main window. Exit Sub stops
            ' the grid, text blocks and balance from being loaded for a form that is being closed.
            MessageBox.Show("Die XML-Datei kann nicht geöffnet werden! Bitte starten Sie das Programm erneut, um die Datei zu übertragen!", "ERROR 666", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.Close()
            Exit Sub
        End If

        'Einträge in die Listenübersichtbox laden
        cmbEmpfaengerListen_Aktualisieren()
        ' This second refresh now sees the Adressen table, which AdressenPruefen may just have
        ' created, and makes it the selected list.
        cmbEmpfaengerListen.SelectedItem = iniEnum.Tabellen.Adressen.ToString

        LoadEmpfaenger()

        Textbaustein_Aktualisieren()
        Absender_Belegen()
        ' The returned balance is not needed at startup. The call is made for its side effect of
        ' filling the connection and balance labels in the status strip.
        KontostandAbrufen()
        Partnerlogo()

    End Sub

    ''' <summary>
    ''' Stores the sender as a 1-based number, so that 0 can mean none stored. Index 2 is saved as
    ''' 3, and Absender_Belegen subtracts 1 again when it reads the value.
    ''' </summary>
    Private Sub MainForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Einstellungen.AusgewaehlterAbsender = cmbAbsender.SelectedIndex + 1
        ' When passwords are not to be kept, the password in the settings object is blanked as the
        ' form closes.
        If Einstellungen.SavePassword = False Then
            Einstellungen.Password = ""
        End If
    End Sub

#Region "Startvoraussetzungen prüfen"

    ''' <summary>
    ''' Makes sure the default Adressen table exists and creates it if not. Any exception is written
    ''' to the error log instead of being raised, and False is returned in that case.
    ''' </summary>
    Private Function AdressenPruefen() As Boolean
        Try
            If Not Datenbank.TableExists(iniEnum.Tabellen.Adressen.ToString()) Then
                Datenbank.ListeErstellen(iniEnum.Tabellen.Adressen.ToString())

            End If
            Return True
        Catch ex As Exception
            ErrorLogger.Fehler(Einstellungen.LogPfad, ex.ToString(), False)
            Return False
        End Try
    End Function

    Private Function XmlPruefen() As Boolean
        ' Opens the text block XML at the settings path and returns only whether XMLCheck accepts
        ' it.
        Dim tb As New Textbaustein(Einstellungen.XmlPath, Einstellungen.LogPfad)
        Return tb.XMLCheck()
    End Function

#End Region

#Region "Listenbox"

    Private Sub LoadEmpfaenger()
        ' The grid columns are used by position throughout this form, as iniEnum.Spalten numbers
        ' them: 0 ID, 1 Firma, 2 Anrede, 3 Vorname, 4 Nachname, 5 Mobilnummer. Reordering the table
        ' columns changes what every Cells read returns.
        dgvEmpfaenger.DataSource = Datenbank.dataset(cmbEmpfaengerListen.SelectedItem).Tables(0)
        ' The ID column is hidden but stays in the grid, because edit, copy and delete read the
        ' record id from cell position 0.
        dgvEmpfaenger.Columns("ID").Visible = False
        ' The count shown is the grid's RowCount at load time. It changes only when the grid is
        ' reloaded, for example with F5.
        lblEmpfaengercmb.Text = "bitte Empfänger ggf. mittels F5 neuladen; vorh.: " & dgvEmpfaenger.RowCount & " Empfänger"
        ' Clears the recipient field so that a number taken from the previously shown list is not
        ' sent to by mistake.
        txtEmfaenger.Text = ""
    End Sub

#End Region

#Region "Listenbox Empfangsliste"
    'Bei >neu< schreiben
    Private Sub cmbEmpfaengerListen_Aktualisieren()
        ' The current list name is remembered before Clear, because Clear drops the selection.
        Dim tmpListe As String = cmbEmpfaengerListen.SelectedItem

        cmbEmpfaengerListen.Items.Clear()

        ' The list names come straight from the database. Each name is a table name, and it is
        ' passed back to Datenbank.dataset and the dialogs as Tabelle.
        Dim liste As List(Of String) = Datenbank.ListenListe

        For Each eintrag In liste
            cmbEmpfaengerListen.Items.Add(eintrag)
        Next
        ' FindString returns -1 when no item starts with the remembered name, for example after
        ' that list was deleted or renamed in a dialog. The selection then falls back to the
        ' Adressen table.
        If cmbEmpfaengerListen.FindString(tmpListe) = -1 Then
            cmbEmpfaengerListen.SelectedItem = iniEnum.Tabellen.Adressen.ToString
        Else
            cmbEmpfaengerListen.SelectedItem = tmpListe
        End If

    End Sub

    ''' <summary>
    ''' Each change of list reloads the grid. This includes changes made by code that sets
    ''' SelectedItem.
    ''' </summary>
    Private Sub cmbEmpfaengerListen_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbEmpfaengerListen.SelectedIndexChanged
        LoadEmpfaenger()
    End Sub


#End Region

#Region "DataGridView"
    ''' <summary>
    ''' Exactly one selected row puts its mobile number into an editable recipient field and turns
    ''' off placeholder insertion, because single sending uses the message text unchanged. Two or
    ''' more rows write the "Achtung: " text that SMSsenden later checks for, and make the field
    ''' read-only. With zero rows nothing changes. An exception, such as an empty cell value, is
    ''' swallowed and the field keeps its old text.
    ''' </summary>
    Private Sub dgvEmpfaenger_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvEmpfaenger.SelectionChanged
        Try
            Dim anzahl As Integer = dgvEmpfaenger.SelectedRows.Count

            If anzahl = 1 Then
                txtEmfaenger.Text = dgvEmpfaenger.SelectedRows(0).Cells(iniEnum.Spalten.Mobilnummer).Value.ToString()
                VariableMitToolStripMenuItem.Enabled = False
                tscbVariablen.Enabled = False
                txtEmfaenger.ReadOnly = False

            ElseIf anzahl > 1 Then
                txtEmfaenger.Text = "Achtung: es wurden " & dgvEmpfaenger.SelectedRows.Count & " Empfänger ausgewählt!"
                txtEmfaenger.ReadOnly = True
                VariableMitToolStripMenuItem.Enabled = True
                tscbVariablen.Enabled = True
            End If

        Catch ex As Exception
            'keine Eintrag gefunden
        End Try
    End Sub

    ''' <summary>
    ''' The sender box can only be chosen from while the checkbox is ticked. SMSsenden reads the
    ''' same checkbox when it picks the sender text.
    ''' </summary>
    Private Sub cbAbsender_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbAbsender.CheckedChanged
        If cbAbsender.Checked Then
            cmbAbsender.Enabled = True
        Else
            cmbAbsender.Enabled = False
        End If

    End Sub

#End Region

#Region "Textbaustein"

    ''' <summary>
    ''' Reloads the text block names from the XML file. The previous choice is kept when it is still
    ''' present, and otherwise the first entry is selected.
    ''' </summary>
    Private Sub Textbaustein_Aktualisieren()
        Dim tb As New Textbaustein(Einstellungen.XmlPath, Einstellungen.LogPfad)

        ' Read before Items.Clear, which would reset the selection.
        Dim tmp As String = tscbTextbausteine.SelectedItem

        tscbTextbausteine.Items.Clear()

        For Each tbst As String In tb.Liste

            tscbTextbausteine.Items.Add(tbst)

        Next

        ' A nonzero Count converts to True, so an empty XML leaves the box without any selection.
        If tscbTextbausteine.Items.Count Then
            'Ausgewählten Textbaustein laden, falls er noch vorhanden ist
            If tscbTextbausteine.FindString(tmp) <> -1 Then
                tscbTextbausteine.SelectedItem = tmp
            Else
                tscbTextbausteine.SelectedIndex = 0
            End If
        End If


    End Sub

#End Region

#Region "Absender Belegen"

    ''' <summary>
    ''' Fills the sender box from up to three configured senders. "Anonymous" is added when none are
    ''' set, so index 0 always exists for the selection that follows.
    ''' </summary>
    Private Sub Absender_Belegen()
        cmbAbsender.Items.Clear()

        If Einstellungen.Absender1 IsNot String.Empty Then cmbAbsender.Items.Add(Einstellungen.Absender1)
        If Einstellungen.Absender2 IsNot String.Empty Then cmbAbsender.Items.Add(Einstellungen.Absender2)
        If Einstellungen.Absender3 IsNot String.Empty Then cmbAbsender.Items.Add(Einstellungen.Absender3)

        If cmbAbsender.Items.Count = 0 Then
            cmbAbsender.Items.Add("Anonymous")
        End If

        ' Reapplies the stored 1-based choice only when it points inside the filled list. With 2
        ' senders and a stored 3, the check 3 - 1 < 2 fails and the first sender is selected.
        If (Einstellungen.AusgewaehlterAbsender <> 0) And ((Einstellungen.AusgewaehlterAbsender - 1) < cmbAbsender.Items.Count) Then
            cmbAbsender.SelectedIndex = Einstellungen.AusgewaehlterAbsender - 1
        Else
            cmbAbsender.SelectedIndex = 0
        End If

        cbAbsender.Checked = Einstellungen.AbsenderAktiv

    End Sub
#End Region

#Region "Menu"

    ''' <summary>
    ''' Without a partner company in the partner ini, fixed default contact texts are shown. The
    ''' website label then holds "-", and the click handlers check for that value before starting
    ''' anything.
    ''' </summary>
    Private Sub Partnerlogo()

        If IniPartner.FIRMA = String.Empty Then
            lblPartnerName.Text = "Dorremex EDV Services GbR "
            lblPartnerMail.Text = "mail@dorremex-edv.example"
            lblPartnerWebadr.Text = "-"
        Else
            lblPartnerName.Text = IniPartner.FIRMA
            lblPartnerMail.Text = IniPartner.MAIL
            lblPartnerWebadr.Text = IniPartner.Website
        End If

        ' The logo is loaded from the partner ini's folder. Whatever LogoDatei returns is assigned
        ' to the picture box unchanged.
        Dim logoladen As New LogoLaden(IniPartner.OrdnerPfad, Einstellungen.LogPfad)
        pbPartner.Image = logoladen.LogoDatei

    End Sub

#Region "Menüoptionen"

    ''' <summary>
    ''' Once the modal settings dialog returns, every part that depends on the settings files is
    ''' reloaded: list names, grid, text blocks and senders.
    ''' </summary>
    Private Sub einstellungenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Einstellungen öffnen 
        Dim EFR = New ErweitertForm(Einstellungen.DateiPfad, IniPartner.DateiPfad, Einstellungen.LogPfad)
        EFR.ShowDialog()
        'Listenbox aktualisieren ggf. neue Liste benennen
        cmbEmpfaengerListen_Aktualisieren()
        'Abrufen der DataGridView der Einträge
        LoadEmpfaenger()

        Textbaustein_Aktualisieren()
        Absender_Belegen()
    End Sub

    ''' <summary>
    ''' The list editor can create, rename or remove lists, so both the list names and the grid are
    ''' refreshed after it closes.
    ''' </summary>
    Private Sub listeBearbeitenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListenBearbeitenToolStripMenuItem.Click
        Dim lb As New ListenBearbeiten(Einstellungen.DateiPfad, Einstellungen.LogPfad)
        lb.ShowDialog()
        'Listenbox aktualisieren & ggf. neue Liste benennen
        cmbEmpfaengerListen_Aktualisieren()
        'Abrufen der DataGridView der Einträge
        LoadEmpfaenger()

    End Sub

    Private Sub NeuToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NeuToolStripMenuItem.Click
        ' The new recipient is created in the list that is currently selected. Only the grid is
        ' reloaded afterwards, because the list names do not change.
        Dim er As New EmpfaengerErstellen(Einstellungen.DateiPfad, Einstellungen.LogPfad) With {.Tabelle = cmbEmpfaengerListen.SelectedItem}

        er.ShowDialog()
        'Abrufen der DataGridView der Einträge
        LoadEmpfaenger()
    End Sub

    Private Sub EmpfängerHinzufügenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EmpfängerHinzufügenToolStripMenuItem.Click
        Dim er As New EmpfaengerErstellen(Einstellungen.DateiPfad, Einstellungen.LogPfad) With {.Tabelle = cmbEmpfaengerListen.SelectedItem}

        er.ShowDialog()
        'Abrufen der DataGridView der Einträge
        LoadEmpfaenger()
    End Sub

    ''' <summary>
    ''' Fills the edit dialog from the first selected row only. Save starts disabled, and RecordId
    ''' together with Tabelle identify the record. Exceptions from reading the cells are swallowed,
    ''' and the grid is reloaded in any case.
    ''' </summary>
    Private Sub ÄndernToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ÄndernToolStripMenuItem.Click
        Try
            If dgvEmpfaenger.SelectedRows.Count > 0 Then
                Dim ner As New EmpfaengerAendern(Einstellungen.DateiPfad, Einstellungen.LogPfad)
                ner.txtFirma.Text = dgvEmpfaenger.SelectedRows(0).Cells(iniEnum.Spalten.Firma).Value.ToString
                ner.txtAnrede.Text = dgvEmpfaenger.SelectedRows(0).Cells(iniEnum.Spalten.Anrede).Value.ToString
                ner.txtVorname.Text = dgvEmpfaenger.SelectedRows(0).Cells(iniEnum.Spalten.Vorname).Value.ToString
                ner.txtNachname.Text = dgvEmpfaenger.SelectedRows(0).Cells(iniEnum.Spalten.Nachname).Value.ToString
                ner.txtMobilnummer.Text = dgvEmpfaenger.SelectedRows(0).Cells(iniEnum.Spalten.Mobilnummer).Value.ToString
                ner.btSpeichern.Enabled = False
                ner.RecordId = dgvEmpfaenger.SelectedRows(0).Cells(iniEnum.Spalten.Id).Value.ToString
                ner.Tabelle = cmbEmpfaengerListen.SelectedItem
                ner.ShowDialog()


            End If
        Catch ex As Exception

        End Try
        LoadEmpfaenger()
    End Sub

    ''' <summary>
    ''' Does the same as ÄndernToolStripMenuItem_Click but without the Try block, so an empty cell
    ''' value raises its exception here.
    ''' </summary>
    Private Sub EmpfängerToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EmpfängerToolStripMenuItem.Click

        If dgvEmpfaenger.SelectedRows.Count > 0 Then
            Dim ner As New EmpfaengerAendern(Einstellungen.DateiPfad, Einstellungen.LogPfad)
            ner.txtFirma.Text = dgvEmpfaenger.SelectedRows(0).Cells(iniEnum.Spalten.Firma).Value.ToString
            ner.txtAnrede.Text = dgvEmpfaenger.SelectedRows(0).Cells(iniEnum.Spalten.Anrede).Value.ToString
            ner.txtVorname.Text = dgvEmpfaenger.SelectedRows(0).Cells(iniEnum.Spalten.Vorname).Value.ToString
            ner.txtNachname.Text = dgvEmpfaenger.SelectedRows(0).Cells(iniEnum.Spalten.Nachname).Value.ToString
            ner.txtMobilnummer.Text = dgvEmpfaenger.SelectedRows(0).Cells(iniEnum.Spalten.Mobilnummer).Value.ToString
            ner.btSpeichern.Enabled = False
            ner.RecordId = dgvEmpfaenger.SelectedRows(0).Cells(iniEnum.Spalten.Id).Value.ToString
            ner.Tabelle = cmbEmpfaengerListen.SelectedItem
            ner.ShowDialog()
        End If
        'Abrufen der DataGridView der Einträge
        LoadEmpfaenger()
    End Sub

    ''' <summary>
    ''' Collects each selected row as a 6-element array indexed by iniEnum.Spalten. A new array is
    ''' made after every Add, because the list keeps references. If one array were reused, every
    ''' entry would show the last row's data.
    ''' </summary>
    Private Sub AusgewählteEmpfängerInAndereEmpfängerlisteKopierenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AusgewählteEmpfängerInAndereEmpfängerlisteKopierenToolStripMenuItem.Click
        Try

            Dim liste As New List(Of String())

            Dim str As String() = {"", "", "", "", "", ""}
            For Each row In dgvEmpfaenger.SelectedRows
                str(iniEnum.Spalten.Id) = row.Cells(iniEnum.Spalten.Id).Value.ToString
                str(iniEnum.Spalten.Firma) = row.Cells(iniEnum.Spalten.Firma).Value.ToString
                str(iniEnum.Spalten.Anrede) = row.Cells(iniEnum.Spalten.Anrede).Value.ToString
                str(iniEnum.Spalten.Vorname) = row.Cells(iniEnum.Spalten.Vorname).Value.ToString
                str(iniEnum.Spalten.Nachname) = row.Cells(iniEnum.Spalten.Nachname).Value.ToString
                str(iniEnum.Spalten.Mobilnummer) = row.Cells(iniEnum.Spalten.Mobilnummer).Value.ToString
                liste.Add(str)
                str = New String() {"", "", "", "", "", ""}
            Next

            ' The copy passes an empty string as the fourth argument of ListeWaehlen. The move
            ' handler passes the current list name there instead, and that is the only difference
            ' between the two.
            Dim lw As New ListeWaehlen(liste, Einstellungen.DateiPfad, Einstellungen.LogPfad, "")

            lw.ShowDialog()


        Catch ex As Exception

        End Try
        cmbEmpfaengerListen_Aktualisieren()
        LoadEmpfaenger()
    End Sub

    ''' <summary>
    ''' Builds the same row arrays as the copy handler, with a fresh array for each row for the same
    ''' reason.
    ''' </summary>
    Private Sub AusgewählteEmpfängerInAndereEmpfängerlisteVerschiebenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AusgewählteEmpfängerInAndereEmpfängerlisteVerschiebenToolStripMenuItem.Click
        Try

            Dim liste As New List(Of String())

            Dim str As String() = {"", "", "", "", "", ""}
            For Each row In dgvEmpfaenger.SelectedRows
                str(iniEnum.Spalten.Id) = row.Cells(iniEnum.Spalten.Id).Value.ToString
                str(iniEnum.Spalten.Firma) = row.Cells(iniEnum.Spalten.Firma).Value.ToString
                str(iniEnum.Spalten.Anrede) = row.Cells(iniEnum.Spalten.Anrede).Value.ToString
                str(iniEnum.Spalten.Vorname) = row.Cells(iniEnum.Spalten.Vorname).Value.ToString
                str(iniEnum.Spalten.Nachname) = row.Cells(iniEnum.Spalten.Nachname).Value.ToString
                str(iniEnum.Spalten.Mobilnummer) = row.Cells(iniEnum.Spalten.Mobilnummer).Value.ToString
                liste.Add(str)
                str = New String() {"", "", "", "", "", ""}
            Next


            ' Hands over the current list name, which is the only difference from the copy call.
            Dim lw As New ListeWaehlen(liste, Einstellungen.DateiPfad, Einstellungen.LogPfad, cmbEmpfaengerListen.SelectedItem)

            lw.ShowDialog()


        Catch ex As Exception

        End Try
        cmbEmpfaengerListen_Aktualisieren()
        LoadEmpfaenger()

    End Sub

    ''' <summary>
    ''' The "-" check skips the default partner text. Any other label text is handed to
    ''' Process.Start, which opens it with the system's default handler.
    ''' </summary>
    Private Sub pbPartner_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pbPartner.Click
        If lblPartnerWebadr.Text <> "-" Then Process.Start(lblPartnerWebadr.Text)
    End Sub

    Private Sub lblPartnerWebadr_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblPartnerWebadr.Click
        If lblPartnerWebadr.Text <> "-" Then Process.Start(lblPartnerWebadr.Text)
    End Sub

    Private Sub lblPartnerMail_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblPartnerMail.Click
        ' Prefixes the label text with "mailto:" so the shell opens the default mail program with
        ' that address.
        Process.Start("mailto:" & lblPartnerMail.Text)
    End Sub

#End Region

#End Region

#Region "Datei Importieren"

    ''' <summary>
    ''' After the import dialog closes, a new list may exist, so the list names are reloaded before
    ''' the grid.
    ''' </summary>
    Private Sub buttonCsvImportDialogOeffnen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListenImportierenToolStripMenuItem.Click
        Dim ci As New CsvImport(Einstellungen.DateiPfad, Einstellungen.LogPfad)
        ci.ShowDialog()
        'Listenbox aktualisieren & ggf. neue Liste benennen
        cmbEmpfaengerListen_Aktualisieren()
        'Abrufen der DataGridView der Einträge
        LoadEmpfaenger()

    End Sub

#End Region

    Private Sub HilfeAnzeigen()
        ' The help file name is relative, so it is looked up from the current working directory.
        Help.ShowHelp(Me, "hilfe.chm")

    End Sub

    Private Sub pbHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pbHelp.Click
        HilfeAnzeigen()
    End Sub

    Private Sub MainForm_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        ' KeyPreview is on, so F1 and F5 reach the form from any focused control.
        If e.KeyCode = Keys.F1 Then HilfeAnzeigen()
        If e.KeyCode = Keys.F5 Then LoadEmpfaenger()
    End Sub

#Region "Variable mit ToolStripMenuItem einfügen"
    'Variable an der CursorPosition mittels Strg+Enter einfügen
    Private Sub tscbVariablen_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tscbVariablen.KeyDown

        ' Inserts the chosen placeholder at the caret. Setting Text moves the caret, so it is put
        ' back after the inserted text. With "Hallo !", caret at 6 and item "%ANREDE%", the result
        ' is "Hallo %ANREDE%!" with the caret at 14.
        If e.KeyCode = Keys.Enter Then
            Dim sp As Integer = txtNachricht.SelectionStart

            ' The items already hold their percent signs, e.g. "%FIRMA%", inserted as they are.
            txtNachricht.Text = txtNachricht.Text.Insert(sp, tscbVariablen.SelectedItem)

            txtNachricht.SelectionStart = sp + tscbVariablen.SelectedItem.ToString.Length

            ' Closes the context menu that hosts the combo box, so the insertion finishes the menu
            ' interaction.
            cmsNachricht.Close()
        End If

    End Sub

#End Region

#Region "Event txtNachricht"
    ''' <summary>
    ''' Ctrl+A, C, V and X arrive as the control characters 1, 3, 22 and 24. Each one runs the
    ''' matching TextBox action, and Handled stops the character from being processed further.
    ''' </summary>
    Private Sub txtNachricht_KeyPress_VK_Strg_A_X_V(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtNachricht.KeyPress

        'Strg+A
        If e.KeyChar = Convert.ToChar(1) Then
            txtNachricht.SelectAll()
            e.Handled = True
            Exit Sub
        End If

        'Strg+C
        If e.KeyChar = Convert.ToChar(3) Then
            txtNachricht.Copy()
            e.Handled = True
            Exit Sub
        End If

        'Strg+V
        If e.KeyChar = Convert.ToChar(22) Then
            txtNachricht.Paste()
            e.Handled = True
            Exit Sub
        End If

        'Strg+X
        If e.KeyChar = Convert.ToChar(24) Then
            txtNachricht.Cut()
            e.Handled = True
            Exit Sub
        End If
    End Sub

#End Region

#Region "Strg+V aus Kontextmenü"

    Private Sub EinfügenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EinfügenToolStripMenuItem.Click
        txtNachricht.Paste()
    End Sub

#End Region

#Region "Strg+C aus Kontextmenü"

    Private Sub KopierenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KopierenToolStripMenuItem.Click
        txtNachricht.Copy()
    End Sub

#End Region

#Region "Strg+X aus Kontextmenü"

    Private Sub AusschneidenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AusschneidenToolStripMenuItem.Click
        txtNachricht.Cut()
    End Sub

#End Region

#Region "Textbaustein einfügen"
    'Textbaustein hinzufügen
    Private Sub tscbTextbausteine_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tscbTextbausteine.KeyDown

        ' The item text is split at "|", and the part after the first "|" is the key passed to
        ' Textbaustein.Text. The XML file is opened again on every insertion.
        If e.KeyCode = Keys.Enter AndAlso tscbTextbausteine.SelectedItem IsNot Nothing Then
            Dim sp As Integer = txtNachricht.SelectionStart

            Dim tb As New Textbaustein(Einstellungen.XmlPath, Einstellungen.LogPfad)
            Dim str As String = tb.Text(tscbTextbausteine.SelectedItem.Split("|")(1))

            ' Inserts the text block at the caret and moves the caret to its end, in the same way
            ' as the placeholder insertion.
            txtNachricht.Text = txtNachricht.Text.Insert(sp, str)
            txtNachricht.SelectionStart = sp + str.Length
            cmsNachricht.Close()
        End If

    End Sub

#End Region

#Region "Zeichenzähler"

    ''' <summary>
    ''' The label turns red from 160 characters on. The number of SMS messages charged per recipient
    ''' is added only above 160. The formula rounds length/160 up: 161 gives (160 - 0) / 160 + 1 =
    ''' 2, 320 gives (319 - 159) / 160 + 1 = 2, and 321 gives 3.
    ''' </summary>
    Private Sub txtNachricht_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNachricht.TextChanged
        If txtNachricht.Text.Length < 160 Then
            lblZeichen.ForeColor = System.Drawing.Color.Black
        Else
            lblZeichen.ForeColor = System.Drawing.Color.Red
        End If

        lblZeichen.Text = "Nachrichtenzeichen: " & txtNachricht.Text.Length

        If txtNachricht.Text.Length > 160 Then
            lblZeichen.Text = lblZeichen.Text & " - Eine SMS wird " & (((txtNachricht.Text.Length - 1) - ((txtNachricht.Text.Length - 1) Mod 160)) / 160 + 1) & " Empfänger belasten!"
        End If

    End Sub

#End Region

#Region "dgvEmpfaenger"
    'dgvEmpfaenger anpassen bei Markierung und rechter Maustaste
    Private Sub dgvEmpfaenger_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dgvEmpfaenger.MouseDown
        ' A right click on a row outside the current selection selects only that row. A right
        ' click inside a multi-selection keeps it, so the context menu acts on all selected rows.
        If e.Button = Windows.Forms.MouseButtons.Right Then
            Dim info As DataGridView.HitTestInfo = dgvEmpfaenger.HitTest(e.X, e.Y)
            If info.Type = DataGridViewHitTestType.Cell Then
                '  Windows behavior

                If (Not (dgvEmpfaenger.SelectedRows.Contains(dgvEmpfaenger.Rows(info.RowIndex)))) Then
                    dgvEmpfaenger.ClearSelection()
                    dgvEmpfaenger.Rows(info.RowIndex).Selected = True
                End If
            End If
        End If
    End Sub
#End Region

#Region "Kontextmenü dgvEmpfaenger"

    ''' <summary>
    ''' Despite its name, this handler deletes. After a Yes, every selected row is removed by its ID
    ''' from the currently selected list, and the grid is then reloaded.
    ''' </summary>
    Private Sub EmpfängerKopierenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EmpfängerKopierenToolStripMenuItem.Click

        If MessageBox.Show("Möchen sie diesen Empfänger endgültig löschen?",
                           "Empfänger löschen",
                           MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = Windows.Forms.DialogResult.Yes Then

            For Each row In dgvEmpfaenger.SelectedRows
                Datenbank.EmpfaengerLoeschen(cmbEmpfaengerListen.SelectedItem, row.Cells(iniEnum.Spalten.Id).Value.ToString)
            Next row
            LoadEmpfaenger()
        End If

    End Sub

    ''' <summary>
    ''' Inserts a new record for each selected row, with the same five fields, into the current
    ''' list. The ID is not passed on.
    ''' </summary>
    Private Sub EmpfängerDuplizierenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EmpfängerDuplizierenToolStripMenuItem.Click
        For Each row In dgvEmpfaenger.SelectedRows
            Datenbank.EmpfaengerErstellen(cmbEmpfaengerListen.SelectedItem.ToString, row.Cells(iniEnum.Spalten.Firma).Value.ToString, row.Cells(iniEnum.Spalten.Anrede).Value.ToString, row.Cells(iniEnum.Spalten.Vorname).Value.ToString, row.Cells(iniEnum.Spalten.Nachname).Value.ToString, row.Cells(iniEnum.Spalten.Mobilnummer).Value.ToString)

        Next row
        LoadEmpfaenger()
    End Sub

    Private Sub AlleAuswählenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AlleAuswählenToolStripMenuItem.Click
        dgvEmpfaenger.SelectAll()
    End Sub

#End Region

#Region "SMS Senden"

    ''' <summary>
    ''' A recipient field starting with "Achtung: " means the grid has a multi-selection. Then each
    ''' selected row gets its own message with placeholders filled in. Otherwise the typed number
    ''' gets the message as written. Credit is checked before any sending, and one credit is counted
    ''' only for each reply that reports success.
    ''' </summary>
    Private Sub SMSsenden()
        'Mauszeiger ändern
        Me.Cursor = Cursors.WaitCursor
        'Variablen Deklarieren
        Dim nachricht As String = ""
        Dim empfaenger As String = ""
        Dim de_absender As String = ""

        ' The sender text is used only when the checkbox is ticked. Otherwise the fixed
        ' "Anonymous" is sent.
        If cbAbsender.Checked Then
            de_absender = cmbAbsender.Text
        Else
            de_absender = "Anonymous"
        End If

        Dim response As String = ""

        Dim sms As New TorreLix.Send2.Sms

        'Limit abrufen und return als Integer
        Dim klimit As Integer = KontostandAbrufen()

        ' This text is written only by dgvEmpfaenger_SelectionChanged when two or more rows are
        ' selected.
        If txtEmfaenger.Text Like "Achtung: *" Then
            ' The credit must cover the number of selected rows. With 4 credits and 5 rows nothing
            ' is sent and the message box is shown.
            If klimit >= dgvEmpfaenger.SelectedRows.Count Then
                For Each row In dgvEmpfaenger.SelectedRows
                    'Empfänger ziehen und checken
                    empfaenger = row.Cells(iniEnum.Spalten.Mobilnummer).Value.ToString

                    ' A number that RufnummerEinarbeiten rejects comes back as an empty string.
                    ' That row is logged as a faulty number and sent nothing, and it uses no
                    ' credit.
                    empfaenger = RufnummerEinarbeiten(empfaenger)
                    If empfaenger IsNot String.Empty Then
                        'Empfängern Einträge/Platzhalter tauschen und nachricht festlegen
                        nachricht = NachrichtBelegen(row.Cells(iniEnum.Spalten.Firma).Value.ToString, row.Cells(iniEnum.Spalten.Anrede).Value.ToString, row.Cells(iniEnum.Spalten.Vorname).Value.ToString, row.Cells(iniEnum.Spalten.Nachname).Value.ToString, row.Cells(iniEnum.Spalten.Mobilnummer).Value.ToString)

                        sms.TorrelixProduct = 0
                        sms.ResponseMailaddress = ""
                        ' The scheduled time is the date picker's display text and the time
                        ' picker's display text, joined by a space.
                        Dim senden As String = sms.SendSingle(Einstellungen.User, Einstellungen.Password, nachricht, empfaenger, TorreLix.Send2.Sms.SmsTypeEnum.GoldPlus, de_absender, dtpDatum.Text & " " & dtpUhrzeit.Text)

                        ' The reply is read as "code|text". Only a reply starting with "0" counts
                        ' as sent, and only then is split(1) read. Any other reply is an error code,
                        ' whose readable text is shown and logged.
                        Dim split As String() = senden.Split({"|"c})
                        If senden.StartsWith("0") Then
                            response = split(1)
                            SetStatus("> " & empfaenger & " < - " & response)
                            tools.Logger.Logschreiben("> " & empfaenger & " < - " & response & " - " & Environment.MachineName & " - " & Environment.UserName & " - " & Application.ProductVersion)
                            ' Only a successful send lowers the local count. That count is shown
                            ' in the status strip at the end without asking the gateway again.
                            klimit -= 1
                        Else
                            response = sms.FehlerKlarTextzurueckgeben(Val(split(0)))
                            SetStatus("> " & empfaenger & " < - " & response)
                            tools.Logger.Logschreiben("> " & empfaenger & " < - " & response & " - " & Environment.MachineName & " - " & Environment.UserName & " - " & Application.ProductVersion)
                        End If
                    Else
                        tools.Logger.Logschreiben("> " & row.Cells(iniEnum.Spalten.Mobilnummer).Value.ToString & " <" & " fehlerhafte Rufnummer - " & Environment.MachineName & " - " & Environment.UserName & " - " & Application.ProductVersion)
                    End If
                Next row
            Else
                MessageBox.Show("Ihr Kredit reicht nicht für diese Nachricht aus. Es sind noch " & klimit & " Credits vorhanden. Kosten fallen aber für " & dgvEmpfaenger.SelectedRows.Count, "nicht gesendet", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
            End If
        Else
            If klimit > 0 Then
                empfaenger = txtEmfaenger.Text

                empfaenger = RufnummerEinarbeiten(empfaenger)
                If empfaenger IsNot String.Empty Then
                    ' In single mode the message is sent exactly as typed, with no placeholder
                    ' replacement. This is why placeholder insertion is turned off when only one
                    ' row is selected.
                    nachricht = txtNachricht.Text

                    sms.TorrelixProduct = 0
                    sms.ResponseMailaddress = ""

                    Dim senden As String = sms.SendSingle(Einstellungen.User, Einstellungen.Password, nachricht, empfaenger, TorreLix.Send2.Sms.SmsTypeEnum.GoldPlus, de_absender, dtpDatum.Text & " " & dtpUhrzeit.Text)

                    Dim split As String() = senden.Split({"|"c})
                    If senden.StartsWith("0") Then
                        response = split(1)
                        SetStatus("> " & empfaenger & " < - " & response)
                        tools.Logger.Logschreiben("> " & empfaenger & " < - " & response & " - " & Environment.MachineName & " - " & Environment.UserName & " - " & Application.ProductVersion)
                        klimit -= 1
                    Else
                        response = sms.FehlerKlarTextzurueckgeben(Val(split(0)))
                        SetStatus("> " & empfaenger & " < - " & response)
                        tools.Logger.Logschreiben("> " & empfaenger & " < - " & response & " - " & Environment.MachineName & " - " & Environment.UserName & " - " & Application.ProductVersion)
                    End If
                Else
                    tools.Logger.Logschreiben("> " & txtEmfaenger.Text & " <" & " fehlerhafte Rufnummer - " & Environment.MachineName & " - " & Environment.UserName & " - " & Application.ProductVersion)
                End If
            Else
                MessageBox.Show("Ihr Kredit reicht nicht für diese Nachricht aus. Es sind noch " & klimit, "nicht gesendet", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
            End If

        End If
        ' Shows the locally counted remaining balance from before or after sending.
        tsslKontostand.Text = klimit
        'Mauszeiger zurücksetzen
        Me.Cursor = Cursors.Default

    End Sub

    'Datenersetzung
    Private Function NachrichtBelegen(ByVal firma As String, ByVal anrede As String, ByVal vname As String, ByVal nname As String, ByVal rufnummer As String) As String

        ' Each placeholder is replaced everywhere it occurs, in a fixed order. "Hallo %ANREDE%
        ' %NACHNAME%, %HEUTE%" with "Herr" and "Muster" becomes "Hallo Herr Muster, " followed by
        ' today's short date in the current culture.
        Return txtNachricht.Text.Replace("%VORNAME%", vname).Replace("%NACHNAME%", nname).Replace("%ANREDE%", anrede).Replace("%FIRMA%", firma).Replace("%RUFNUMMER%", rufnummer).Replace("%HEUTE%", Date.Today.ToShortDateString)

    End Function

    'Klickt auf den Senden Button
    Private Sub btSenden_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btSenden.Click
        SMSsenden()

    End Sub

    'Limit abrufen und ggfs anzeigen der Verbindung und Stand des Kontos
    Private Function KontostandAbrufen() As Integer

        'Limit abrufen
        Dim sms As New TorreLix.Send2.Sms
        ' The reply is read as "code|balance". With "0|25", the status shows a connection, the
        ' label shows 25 and 25 is returned. A "0" without a second part, or any other code,
        ' returns 0.
        Dim gl As String = sms.GetAccountLimit(Einstellungen.User, Einstellungen.Password)
        Dim split() As String = gl.Split(New Char() {"|"c}) ' split accountlimit

        'Limit anzeigen und zurückgeben
        If split(0) = "0" Then
            tsslVerbindung.Text = "Verbindung aufgebaut"

            ' With only the code present, the label keeps its old balance, and the 0 at the end is
            ' returned.
            If split.Count < 2 Then
            Else
                tsslKontostand.Text = split(1)

                Return Integer.Parse(split(1))
            End If

        Else
            tsslVerbindung.Text = "Verbindung nicht aufgebaut!"
        End If
        Return 0

    End Function

#End Region

#Region "Optionen mit anderen Klassen generieren"

    Private Sub pbErweitert_Click(sender As Object, e As EventArgs) Handles pbErweitert.Click
        ' Einstellungen öffnen 
        Dim EFR = New ErweitertForm(Einstellungen.DateiPfad, IniPartner.DateiPfad, Einstellungen.LogPfad)
        EFR.ShowDialog()
        'Listenbox aktualisieren ggf. neue Liste benennen
        cmbEmpfaengerListen_Aktualisieren()
        'Abrufen der DataGridView der Einträge
        LoadEmpfaenger()

        Textbaustein_Aktualisieren()
        Absender_Belegen()
    End Sub

#End Region

#Region "Anzeigen Meldungen"

    'Fortschritt anzeigen
    Private Sub SetStatus(ByVal status As String)
        tsslStatus.Text = status
        StatusStrip1.Refresh()
    End Sub

#End Region

#Region "Rufnummer prüfen"
    ''' <summary>
    ''' Normalises a phone number or returns String.Empty. 017 prefixes get +49, dots are removed,
    ''' and everything except "+" and digits is dropped. The length is then checked, and only
    ''' results starting with "0" or "+" are accepted.
    ''' </summary>
    Private Function RufnummerEinarbeiten(ByVal rufnummer As String) As String

        Dim ergebnis As String
        Dim clean As String = ""

        Dim checker As String = "+0123456789"

        ' A German 017x mobile number gets the country code in place of its leading 0.
        If rufnummer.StartsWith("017") Then

            ' "0171.2345678" becomes "+49171.2345678" here. Removing the dots and filtering then
            ' leave "+491712345678".
            rufnummer = "+49" & rufnummer.Substring(1)

        End If

        If rufnummer.Contains(".") Then
            rufnummer = rufnummer.Replace(".", "")

        End If

        ' Every character that is not "+" or a digit is dropped, wherever it occurs. "(030)
        ' 123-4567" becomes "0301234567".
        For Each c As Char In rufnummer

            If checker.Contains(c) Then
                clean &= c

            End If

        Next

        ' For +4917 numbers, the three characters of "+49" are not counted. "+491712345678" has 13
        ' characters, 13 - 3 = 10 lies within 10 to 15, and the number passes. Every other number
        ' must be 10 to 15 characters long in full.
        If clean.StartsWith("+4917") Then
            If Not ((clean.Length - 3) < 10 Or (clean.Length - 3) > 15) Then GoTo ok
            Return String.Empty
        Else
            If (clean.Length) < 10 Or (clean.Length) > 15 Then
                Return String.Empty
            End If
        End If

ok:
        ' A number of valid length that starts with neither "0" nor "+" is rejected. For example,
        ' "4930123456" returns String.Empty.
        If Not clean.StartsWith("0") AndAlso Not clean.StartsWith("+") Then
            ergebnis = String.Empty
        Else
            ergebnis = clean
        End If
        Return ergebnis

    End Function
#End Region

#Region "Event txtEmfaenger"
    'Nur Ziffern und Rufnummernzeichen zulassen
    Private Sub txtEmfaenger_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtEmfaenger.KeyPress
        ' Allows digits 48 to 57 plus Backspace (8), "+" (43), "/" (47), "\" (92), "-" (45), "("
        ' (40) and ")" (41). All other characters are swallowed by setting Handled.
        Dim taste As Integer = Asc(e.KeyChar)

        If taste < 48 OrElse taste > 57 Then
            Select Case taste
                Case 8, 43, 47, 92
                Case Else
                    If taste <> 45 AndAlso taste <> 40 AndAlso taste <> 41 Then
                        e.Handled = True
                    End If
            End Select
        End If
    End Sub

    'Strg+C/V/A/X im Empfängerfeld
    Private Sub txtEmfaenger_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtEmfaenger.KeyDown
        ' The Ctrl shortcuts are performed here because KeyPress would swallow their control
        ' characters, which are all below 48. SuppressKeyPress keeps those characters from
        ' reaching KeyPress at all.
        If e.Modifiers = Keys.Control Then
            Select Case e.KeyCode
                Case Keys.C
                    txtEmfaenger.Copy()
                    e.SuppressKeyPress = True
                Case Keys.V
                    txtEmfaenger.Paste()
                    e.SuppressKeyPress = True
                Case Keys.A
                    txtEmfaenger.SelectAll()
                    e.SuppressKeyPress = True
                Case Keys.X
                    txtEmfaenger.Cut()
                    e.SuppressKeyPress = True
            End Select
        End If
    End Sub
#End Region

    ''' <summary>
    ''' Clears recipient and message and sets both pickers to now, so the next send is scheduled
    ''' from the current date and time unless they are changed.
    ''' </summary>
    Private Sub pbReset_Click(sender As Object, e As EventArgs) Handles pbReset.Click

        txtEmfaenger.Text = ""
        txtNachricht.Text = ""
        dtpDatum.Value = Date.Now()
        dtpUhrzeit.Value = Date.Now()
    End Sub
End Class
