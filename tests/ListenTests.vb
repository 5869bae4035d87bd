''' <summary>
''' Drives list and recipient handling through the main window's menus and dialogs, then checks the
''' stored rows in the database itself and the grid's row count. Each test opens a main window on
''' its own Umgebung. Waehle sets the grid selection that the context menu commands act on, and
''' Liste turns a list's table into "|"-joined strings for comparison. The steps passed to
''' MitDialogen answer the dialogs in the order they open, and the messages it returns are checked
''' by index.
''' </summary>
Public Class ListenTests

    ''' <summary>
    ''' Opens the database afresh on each call, so it sees what the window has written. The first
    ''' column of each row is skipped. For example, the row for O'Neil becomes "O'Neil
    ''' GmbH|Frau|Anna|Muster|01721234567".
    ''' </summary>
    Private Shared Function Liste(ByVal u As Umgebung, ByVal Name As String) As String()
        Return u.Datenbank().dataset(Name).Tables(0).Rows.Cast(Of DataRow).Select(Function(r) String.Join("|", r.ItemArray.Skip(1))).ToArray
    End Function

    ''' <summary>
    ''' Clears the selection first, so only the given zero-based rows are selected.
    ''' </summary>
    Private Shared Sub Waehle(ByVal haupt As torrelix.MainForm, ByVal ParamArray Zeilen As Integer())
        haupt.dgvEmpfaenger.ClearSelection()
        For Each z As Integer In Zeilen
            haupt.dgvEmpfaenger.Rows(z).Selected = True
        Next
    End Sub

    <Fact>
    Public Sub Listen_ErsterStartUndListenBearbeiten()
        Dim u As New Umgebung()
        Dim haupt As torrelix.MainForm = u.Hauptfenster()
        Assert.True(u.Datenbank().TableExists("Adressen"))
        ' On first start the list Adressen exists and is the only one offered.
        Assert.Equal({"Adressen"}, haupt.cmbEmpfaengerListen.Items.Cast(Of String).ToArray)

        Dim meldungen As List(Of String) = MitDialogen(
            Sub() haupt.ListenBearbeitenToolStripMenuItem.PerformClick(),
            Sub(f)
                Dim lb As torrelix.ListenBearbeiten = CType(f, torrelix.ListenBearbeiten)
                lb.txtListeErstellen.Text = "Kunden_2026"
                ' "Kunden_2026" is accepted and "Kunden 2026" refused (the message at
                ' meldungen(1)). "Alt" is listed before "Kunden_2026" though created after it, so
                ' the lists are shown in name order, not creation order.
                lb.btAnlegen.PerformClick()
                lb.txtListeErstellen.Text = "Kunden 2026"
                lb.btAnlegen.PerformClick()
                lb.txtListeErstellen.Text = "Alt"
                lb.btAnlegen.PerformClick()
                Assert.Equal({"Adressen", "Alt", "Kunden_2026"}, lb.cmbListen.Items.Cast(Of String).ToArray)
                lb.cmbListen.SelectedItem = "Alt"
                ' Deleting asks the question checked at meldungen(2), and the final Yes step
                ' answers it.
                lb.btLoeschen.PerformClick()
                lb.Close()
            End Sub,
            Sub(f) f.Close(),
            Antwort(DialogResult.Yes))
        Assert.Equal("Keinen gültigen Wert eingegeben.", meldungen(1))
        Assert.StartsWith("Soll die Liste : 'Alt", meldungen(2))
        ' The main window's list box shows the change once the dialog is closed.
        Assert.Equal({"Adressen", "Kunden_2026"}, haupt.cmbEmpfaengerListen.Items.Cast(Of String).ToArray)
        haupt.Close()
    End Sub

    <Fact>
    Public Sub Empfaenger_NeuAendernUndKontextmenue()
        Dim u As New Umgebung()
        ' Kunden is created before the window opens, so it exists as a target for copying and
        ' moving.
        u.Datenbank().ListeErstellen("Kunden")
        Dim haupt As torrelix.MainForm = u.Hauptfenster()
        MitDialogen(Sub() haupt.NeuToolStripMenuItem.PerformClick(),
                    Sub(f)
                        Dim d As torrelix.EmpfaengerErstellen = CType(f, torrelix.EmpfaengerErstellen)
                        d.txtFirma.Text = "O'Neil GmbH"
                        d.txtAnrede.Text = "Frau"
                        d.txtVorname.Text = "Anna"
                        d.txtNachname.Text = "Muster"
                        d.txtMobilnummer.Text = "01721234567"
                        ' Ctrl+Z is left to the text box, as any Ctrl key other than A, C, V and X.
                        Dim strgZ As New KeyEventArgs(Keys.Control Or Keys.Z)
                        Ereignis(d.txtMobilnummer, "OnKeyDown", strgZ)
                        ' False here means the key reaches the text box.
                        Assert.False(strgZ.SuppressKeyPress)
                        d.btSpeichern.PerformClick()
                    End Sub)
        ' The apostrophe in "O'Neil" is stored unchanged.
        Assert.Equal({"O'Neil GmbH|Frau|Anna|Muster|01721234567"}, Liste(u, "Adressen"))
        Assert.Equal(1, haupt.dgvEmpfaenger.RowCount)

        Waehle(haupt, 0)
        MitDialogen(Sub() haupt.ÄndernToolStripMenuItem.PerformClick(),
                    Sub(f)
                        Dim d As torrelix.EmpfaengerAendern = CType(f, torrelix.EmpfaengerAendern)
                        Assert.Equal("Anna", d.txtVorname.Text)
                        Dim strgZ As New KeyEventArgs(Keys.Control Or Keys.Z)
                        Ereignis(d.txtMobilnummer, "OnKeyDown", strgZ)
                        Assert.False(strgZ.SuppressKeyPress)
                        d.txtVorname.Text = "Anne"
                        d.btSpeichern.PerformClick()
                    End Sub)
        Assert.Equal({"O'Neil GmbH|Frau|Anne|Muster|01721234567"}, Liste(u, "Adressen"))

        Waehle(haupt, 0)
        haupt.EmpfängerDuplizierenToolStripMenuItem.PerformClick()
        Assert.Equal(2, haupt.dgvEmpfaenger.RowCount)

        Dim ergebnis As DialogResult
        ' Picks Kunden and confirms. ergebnis keeps the dialog result so the test can check it was
        ' OK.
        Dim nachKunden As Action(Of Form) = Sub(f)
                                                 Dim d As torrelix.ListeWaehlen = CType(f, torrelix.ListeWaehlen)
                                                 d.cmbListen.SelectedItem = "Kunden"
                                                 d.btAuswaehlen.PerformClick()
                                                 ergebnis = d.DialogResult
                                             End Sub
        ' Escape cancels the dialog and moves nobody.
        Waehle(haupt, 0)
        MitDialogen(Sub() haupt.AusgewählteEmpfängerInAndereEmpfängerlisteVerschiebenToolStripMenuItem.PerformClick(),
                    Sub(f)
                        CType(f, torrelix.ListeWaehlen).cmbListen.SelectedItem = "Kunden"
                        ' Escape sent as a dialog key, with a target already chosen, must still
                        ' move nobody.
                        Privat(f, "ProcessDialogKey", Keys.Escape)
                    End Sub)
        Assert.Empty(Liste(u, "Kunden"))
        Assert.Equal(2, Liste(u, "Adressen").Length)
        Waehle(haupt, 0)
        ' Copying leaves both rows in Adressen and puts one in Kunden.
        MitDialogen(Sub() haupt.AusgewählteEmpfängerInAndereEmpfängerlisteKopierenToolStripMenuItem.PerformClick(), nachKunden)
        Assert.Equal(DialogResult.OK, ergebnis)
        Assert.Single(Liste(u, "Kunden"))
        Assert.Equal(2, Liste(u, "Adressen").Length)

        Waehle(haupt, 1)
        ' Moving row 1 takes it out of Adressen: Kunden then holds 2 rows and Adressen 1.
        MitDialogen(Sub() haupt.AusgewählteEmpfängerInAndereEmpfängerlisteVerschiebenToolStripMenuItem.PerformClick(), nachKunden)
        Assert.Equal(2, Liste(u, "Kunden").Length)
        Assert.Single(Liste(u, "Adressen"))

        Waehle(haupt, 0)
        ' This menu item, confirmed with Yes, leaves Adressen empty and the grid with no rows.
        MitDialogen(Sub() haupt.EmpfängerKopierenToolStripMenuItem.PerformClick(), Antwort(DialogResult.Yes))
        Assert.Empty(Liste(u, "Adressen"))
        Assert.Equal(0, haupt.dgvEmpfaenger.RowCount)

        ' A row added behind the window's back shows after F5.
        u.Datenbank().EmpfaengerErstellen("Adressen", "", "Herr", "Bernd", "Beispiel", "01517654321")
        ' The grid does not notice the new database row by itself.
        Assert.Equal(0, haupt.dgvEmpfaenger.RowCount)
        Ereignis(haupt, "OnKeyUp", New KeyEventArgs(Keys.F5))
        Assert.Equal(1, haupt.dgvEmpfaenger.RowCount)
        haupt.Close()
    End Sub

    <Fact>
    Public Sub CsvImport_ZugeordneteSpaltenLandenInDerListe()
        Dim u As New Umgebung()
        u.Datenbank().ListeErstellen("Kunden")
        Dim csv As String = Path.Combine(u.Ordner, "import.tsv")
        ' A header line and three data lines. "kaputt;zeile" has only two fields and is missing
        ' from the expected result.
        File.WriteAllLines(csv, {"Handy;Name;Vorname;Anrede;Firma", "01721234567;Muster;Anna;Frau;Muster GmbH", "kaputt;zeile", "0151-1234567;Beispiel;Bernd;Herr;Beispiel AG"})
        ' Field k of a line goes to Spalten index: Mobilnummer, Nachname, Vorname, Anrede, Firma.
        Dim felder As Integer() = {4, 3, 2, 1, 0}
        ' zuordnen(k) answers the k-th column dialog by selecting list item felder(k). For
        ' example, k = 0 selects item 4 and k = 4 selects item 0.
        Dim zuordnen As Func(Of Integer, Action(Of Form)) = Function(k) Sub(f)
                                                                            Dim c As torrelix.ColumnAssignmentDialog = CType(f, torrelix.ColumnAssignmentDialog)
                                                                            c.AssignmentList.Items(felder(k)).Selected = True
                                                                            c.OkButton.PerformClick()
                                                                        End Sub
        Dim haupt As torrelix.MainForm = u.Hauptfenster()
        MitDialogen(Sub() haupt.ListenImportierenToolStripMenuItem.PerformClick(),
                    Sub(f)
                        Dim d As torrelix.CsvImport = CType(f, torrelix.CsvImport)
                        d.cmbSeparator.SelectedItem = ";"
                        d.chbHeaderzeile.Checked = True
                        d.cmbEmpfaengerliste.SelectedItem = "Kunden"
                        Assert.Contains("*.csv", d.ofdImport.Filter)
                        ' As btOeffnen does with the file chosen in its file dialog.
                        Assert.True(CBool(Privat(d, "DateiKontrollieren", csv)))
                        ' The file is released after the check, as after the import below.
                        File.Open(csv, FileMode.Open, FileAccess.ReadWrite, FileShare.None).Close()
                        d.txtPfad.Text = csv
                        ' Activating each of the five fields opens one column dialog, answered in
                        ' turn by zuordnen(0) to zuordnen(4).
                        For k As Integer = 0 To 4
                            d.lvImport.FocusedItem = d.lvImport.Items(k)
                            Ereignis(d.lvImport, "OnItemActivate", EventArgs.Empty)
                        Next
                        Assert.True(d.btImportieren.Enabled)
                        d.btImportieren.PerformClick()
                    End Sub,
                    zuordnen(0), zuordnen(1), zuordnen(2), zuordnen(3), zuordnen(4))
        ' The two valid lines arrive in file order, and "0151-1234567" keeps its hyphen.
        Assert.Equal({"Muster GmbH|Frau|Anna|Muster|01721234567", "Beispiel AG|Herr|Bernd|Beispiel|0151-1234567"}, Liste(u, "Kunden"))
        ' Opening the file exclusively throws if the import still holds it, so this proves the
        ' file was released.
        File.Open(csv, FileMode.Open, FileAccess.ReadWrite, FileShare.None).Close()
        haupt.Close()
    End Sub

End Class
