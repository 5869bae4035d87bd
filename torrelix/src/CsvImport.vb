' A form that imports recipient addresses from a delimited text file into a list chosen from the
' database. The user first picks a separator, then opens a file. The file's first line must have
' exactly four separators, and its five fields appear as rows in lvImport. Activating a row lets
' the user give that field one of five roles, and the row position is stored in Indizes. The
' import button is enabled once every row has a role. Import re-reads the file and passes each
' valid line's fields to EmpfaengerErstellen in the order Indizes gives.
Option Explicit On

Imports System.IO


Partial Public Class CsvImport

    ''' <summary>
    ''' Instanzvariabeln
    ''' </summary>
    ''' <remarks></remarks>
    Dim Trennzeichen As String = String.Empty

    ''' <summary>
    ''' Holds the paths from the ini file: DateiPfad opens the database and LogPfad is used for
    ''' logging.
    ''' </summary>
    Dim Einstellungen As IniSettings

    ''' <summary>
    ''' Database access built from the settings' database path; it supplies the recipient lists and
    ''' creates the imported recipients.
    ''' </summary>
    Dim Zugriff As SQLiteArbeit

    ''' <summary>
    ''' Five field positions, one per role in the order Firma, Anrede, Vorname, Nachname,
    ''' Mobilnummer, which is also the argument order of EmpfaengerErstellen. Every entry starts at
    ''' 0 until a role is assigned.
    ''' </summary>
    Dim Indizes() As Integer = New Integer(4) {}

    ''' <summary>
    ''' The order matters: controls must exist before initialisieren configures them, and
    ''' Einstellungen must be set before Zugriff and the logger read its paths.
    ''' </summary>
    Sub New(ini As String, LogPfad As String)

        '// Diese Methode ist für den Designer erforderlich.
        InitializeComponent()


        Me.Einstellungen = New IniSettings(ini, LogPfad)
        Zugriff = New SQLiteArbeit(Me.Einstellungen.DateiPfad, Me.Einstellungen.LogPfad)
        initialisieren()

    End Sub

    ''' <summary>
    ''' Fills the recipient list box and sets the window icon by converting the program symbol
    ''' bitmap to an icon handle.
    ''' </summary>
    Private Sub CsvImport_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.AdressListen_anzeigen()
        Me.Icon = Icon.FromHandle(My.Resources.Programmsymbol().GetHicon())

    End Sub

    ''' <summary>
    ''' Import runs only when Kontrolle finds all five roles assigned; otherwise it shows the
    ''' no-addresses warning. Any exception is logged and reported with a similar warning.
    ''' </summary>
    Private Sub btImportieren_Click(sender As Object, e As EventArgs) Handles btImportieren.Click
        Try
            If Me.Kontrolle() Then
                ' The file is read with the system's default ANSI code page, which is the same
                ' encoding DateiKontrollieren uses.
                Dim Datei As New StreamReader(Me.txtPfad.Text, System.Text.Encoding.Default)
                Dim Import As New List(Of String())
                Dim strLine As String = Nothing

                ' When the header option is set, the first line is skipped so it is not imported
                ' as a recipient.
                If Me.chbHeaderzeile.Checked = True Then
                    Datei.ReadLine()
                End If

                Do
                    strLine = Datei.ReadLine

                    ' Because And evaluates both sides, Kontrollieren also receives the final
                    ' Nothing line and returns False through its catch. Lines without exactly four
                    ' separators are skipped without a message.
                    If (Not strLine Is Nothing) And Me.Kontrollieren(strLine) Then
                        'Datenstring am Trennzeichen teilen
                        Dim spstrLine As String() = strLine.Split(Me.Trennzeichen)
                        'Und in die Liste ablegen
                        Import.Add(spstrLine)
                    End If

                Loop Until strLine Is Nothing
                Datei.Close()

                tools.Logger.Logschreiben("Die Adressdatei: " & txtPfad.Text & " wurde erfolgreich eingelesen.")

                ' Each row's fields are reordered through Indizes. For example, if Firma was
                ' assigned to the third field, Indizes(0) is 2 and Spalten(2) becomes the company
                ' argument.
                For Each Spalten As String() In Import
                    Zugriff.EmpfaengerErstellen(cmbEmpfaengerliste.SelectedItem.ToString(), Spalten(Indizes(0)), _
                                                    Spalten(Indizes(1)), Spalten(Indizes(2)), Spalten(Indizes(3)), Spalten(Indizes(4)))
                Next

                tools.Logger.Logschreiben("Die Adressdatei: " & txtPfad.Text & " wurde erfolgreich importiert.")

                ' The form closes only after every row has been written; a failure partway leaves
                ' the rows that were already created in place.
                Me.Close()
            Else
                MessageBox.Show("Die ausgewählte Adressdatei enthält keine Adressen." & vbNewLine & "Bitte wählen Sie die Datei erneut.", "Keine Adressen", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        Catch ex As Exception
            ' The final False argument is passed to ErrorLogger.Fehler together with the log path
            ' and the exception text.
            ErrorLogger.Fehler(Einstellungen.LogPfad, "Die Adressdatei: " & txtPfad.Text & " konnte nicht importiert werden" & vbNewLine & ex.ToString, False)
            MessageBox.Show("Die ausgewählte Adressdatei enthält keine Adressen." & vbNewLine & "Bitte stellen Sie sicher, dass sich in der Datei: " & txtPfad.Text & "mindestens eine Adresse befindet.", "Keine Adressen", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try

    End Sub

    Private Sub btAbbrechen_Click(sender As Object, e As EventArgs) Handles btAbbrechen.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Opens the file dialog and accepts the chosen file only if its first line passes
    ''' DateiKontrollieren.
    ''' </summary>
    Private Sub btOeffnen_Click(sender As Object, e As EventArgs) Handles btOeffnen.Click

        Dim Dialog As DialogResult = Me.ofdImport.ShowDialog

        If Dialog = Windows.Forms.DialogResult.OK Then
            ' The check uses the current separator, so the separator has to be chosen before the
            ' file is opened.
            If Me.DateiKontrollieren(Me.ofdImport.FileName) Then
                Me.txtPfad.Text = Me.ofdImport.FileName
            Else
                MessageBox.Show("Die ausgewählte Datei enthält nicht die benötigte Anzahl von Datentrennzeichen")
            End If

        ElseIf Dialog = Windows.Forms.DialogResult.Cancel Then
            'Stillscheigendes beenden des Dialogbox
        Else
            MessageBox.Show("Fehler beim Öffnen eines vorhandenen Projektes")
        End If

        ' Reset clears the filter and title as well, so Dateifilter reapplies them for the next
        ' time the dialog opens.
        Me.Dateifilter()

    End Sub

    ''' <summary>
    ''' Assigns the role picked in ColumnAssignmentDialog to the activated field row and records
    ''' that row's index as the field position for that role.
    ''' </summary>
    Private Sub lvImport_ItemActivate(sender As Object, e As EventArgs) Handles lvImport.ItemActivate

        Dim dlg As New ColumnAssignmentDialog
        dlg.ShowDialog()

        ' SubItems always contains the item's own text at index 0, so a count above 1 means the
        ' row already has a role label, which is replaced rather than added.
        If Me.lvImport.FocusedItem.SubItems.Count > 1 Then

            Select Case dlg.Zugriff
                Case 0
                    Me.lvImport.FocusedItem.SubItems.Item(1).Text = "Firma"
                    Me.Indizes(0) = Me.lvImport.FocusedItem.Index
                    Exit Select
                Case 1
                    Me.lvImport.FocusedItem.SubItems.Item(1).Text = "Anrede"
                    Me.Indizes(1) = Me.lvImport.FocusedItem.Index
                    Exit Select
                Case 2
                    Me.lvImport.FocusedItem.SubItems.Item(1).Text = "Vorname"
                    Me.Indizes(2) = Me.lvImport.FocusedItem.Index
                    Exit Select
                Case 3
                    Me.lvImport.FocusedItem.SubItems.Item(1).Text = "Nachname"
                    Me.Indizes(3) = Me.lvImport.FocusedItem.Index
                    Exit Select
                Case 4
                    Me.lvImport.FocusedItem.SubItems.Item(1).Text = "Mobilnummer"
                    Me.Indizes(4) = Me.lvImport.FocusedItem.Index
                    Exit Select
                ' Any other dialog result, such as a cancelled dialog, leaves the row and Indizes
                ' unchanged.
                Case Else
            End Select

        Else
            Select Case dlg.Zugriff
                Case 0
                    Me.lvImport.FocusedItem.SubItems.Add("Firma")
                    Me.Indizes(0) = Me.lvImport.FocusedItem.Index
                    Exit Select
                Case 1
                    Me.lvImport.FocusedItem.SubItems.Add("Anrede")
                    Me.Indizes(1) = Me.lvImport.FocusedItem.Index
                    Exit Select
                Case 2
                    Me.lvImport.FocusedItem.SubItems.Add("Vorname")
                    Me.Indizes(2) = Me.lvImport.FocusedItem.Index
                    Exit Select
                Case 3
                    Me.lvImport.FocusedItem.SubItems.Add("Nachname")
                    Me.Indizes(3) = Me.lvImport.FocusedItem.Index
                    Exit Select
                Case 4
                    Me.lvImport.FocusedItem.SubItems.Add("Mobilnummer")
                    Me.Indizes(4) = Me.lvImport.FocusedItem.Index
                    Exit Select
                Case Else
            End Select
        End If

        ' With five rows, each one counts 2 without a role and 3 with one, so 15 is reached only
        ' when all five rows carry a label.
        If Me.OhneLeere >= 15 Then
            Me.btImportieren.Enabled = True
        Else
            Me.btImportieren.Enabled = False
        End If

    End Sub

    Private Sub AdressListen_anzeigen()
        Me.cmbEmpfaengerliste.Items.Clear()

        For Each table As String In Me.Zugriff.ListenListe()
            Me.cmbEmpfaengerliste.Items.Add(table)
        Next
        ' Preselects the list named after the Adressen table entry.
        Me.cmbEmpfaengerliste.SelectedItem = iniEnum.Tabellen.Adressen.ToString
    End Sub

    Private Sub initialisieren()

        ' Initializes the tools library before its logger is given a path.
        tools.Lizenztool.InitializeDLL("XXXXX-XXXXX-XXXXX-XXXXX")

        'Dateipfad für das Logging zuweisen
        tools.Logger.LogPfadFestlegen(Me.Einstellungen.LogPfad)

        'Textfeldeigenschaft definieren
        Me.txtPfad.ReadOnly = True
        ' A read-only TextBox is shown grey by default; white keeps the path field looking like a
        ' normal input.
        Me.txtPfad.BackColor = Color.White

        'Storageinitialisieren
        With Me.cmbSeparator
            .DropDownStyle = ComboBoxStyle.DropDownList

            'Items hinzufügen
            .Items.Add(",")
            .Items.Add(";")
            .Items.Add("|")
            .Items.Add("#")

            'Default Komma
            .SelectedIndex = Me.cmbSeparator.Items.IndexOf(",")
        End With

        Me.Dateifilter()

    End Sub

    ''' <summary>
    ''' Sestzen des Dateifilters
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Dateifilter()
        ' Sets up the open dialog for .csv and .tsv files with no preset file name.
        With Me.ofdImport
            .Reset()
            .Filter = "Tabellendateien|*.csv;*.tsv"
            .Title = "Öffnen einer vorhandenen Adressdatei"
            .FileName = ""
        End With

    End Sub

    ''' <summary>
    ''' Methode zum Aufspalten der Importdatei
    ''' </summary>
    ''' <param name="importdatei"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function Aufspalten(importdatei As String) As String()

        ' Splits one line at the current separator.
        Aufspalten = importdatei.Split(Me.Trennzeichen)

        Return Aufspalten

    End Function

    ''' <summary>
    ''' Kontrolle ob die ausgesuchte Datei existiert
    ''' </summary>
    ''' <param name="Datei"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function ExistiertDatei(Datei As String) As Boolean

        ' Returns whether the given path exists as a file.
        If My.Computer.FileSystem.FileExists(Datei) Then
            Return True
        Else
            Return False
        End If

    End Function


    ''' <summary>
    ''' Hilfsfunktion zum Kontrollieren ob der Importstring vorhanden und die richtige Anzahl der Trennzeichen beinhaltet
    ''' </summary>
    ''' <param name="strLine"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function Kontrollieren(strLine As String) As Boolean

        ' A line is valid only if it contains exactly four separator characters, which gives five
        ' fields. For example, "A;Herr;Max;Muster;0171" with ";" passes, but a line with five
        ' semicolons fails.
        Dim anzNCtrlChar As Integer = 0

        Try
            'Überprüfung auf das Vorhandensein der Daten in einer Zeile
            For i As Integer = 0 To strLine.Length - 1 'For-Schleife zum Zählen der Trennzeichen
                If strLine.Substring(i, 1).Equals(Me.Trennzeichen) Then
                    anzNCtrlChar = anzNCtrlChar + 1
                End If
            Next

            'Überprüfung auf Richtigkeit der Daten und Entfernung von Leerstrings
            If anzNCtrlChar = 4 Then


                If strLine Is Nothing Or strLine Is String.Empty Then
                    Return False
                Else
                    Return True
                End If
            Else
                Return False
            End If

        Catch ex As Exception
            ' A Nothing line throws when its Length is read and ends here as False, which is how
            ' the read loop's last line is rejected.
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Wechsel des Trennzeichens
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cmbSeparator_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbSeparator.SelectedIndexChanged
        ' Copies the chosen combo text into Trennzeichen.
        Dim nTrennzeichen As String = Me.cmbSeparator.Text

        Select Case nTrennzeichen
            Case ","
                Me.Trennzeichen = ","

                Exit Sub
            Case ";"
                Me.Trennzeichen = ";"

                Exit Sub
            Case "|"
                Me.Trennzeichen = "|"

                Exit Sub
            Case "#"
                Me.Trennzeichen = "#"

                Exit Sub
            ' With an empty separator, no character matches in Kontrollieren, so every line is
            ' rejected.
            Case Else
                Me.Trennzeichen = String.Empty

                Exit Sub
        End Select

    End Sub

    ''' <summary>
    ''' Reads only the first line of the file and, if it has five fields, lists each field as a row
    ''' in lvImport. The row order therefore matches the field positions that Indizes later stores.
    ''' </summary>
    Private Function DateiKontrollieren(Datei As String) As Boolean

        Dim importdatei As New StreamReader(Datei, System.Text.Encoding.Default)
        Dim strZeile As String = String.Empty

        Try
            'Lies die erste Zeile
            strZeile = importdatei.ReadLine()

            ' The first line is used even when it is a header, so a header shows its column names
            ' here.
            If Kontrollieren(strZeile) Then
                Me.lvImport.Items.Clear()

                'Teilt die String nach Bearbeitung (Aufteilung)
                Dim felder() As String = strZeile.Split(Me.Trennzeichen)

                For Each itm In felder

                    Me.lvImport.Items.Add(itm)
                Next

                Return True
            Else
                Return False

            End If

        Catch ex As Exception
            MessageBox.Show("Fehler beim Öffnen einer Datei")
            Return False
        Finally
            ' The reader is closed on every path, including after an exception.
            importdatei.Close()
        End Try

    End Function


    ''' <summary>
    ''' Counts each row plus all of its SubItems, including the item's own text at index 0.
    ''' </summary>
    Private Function OhneLeere() As Integer
        Dim anz As Integer = 0

        For Each zeile In Me.lvImport.Items
            anz = anz + 1

            For Each item In zeile.SubItems
                anz = anz + 1

            Next
        Next

        Return anz

    End Function

    ''' <summary>
    ''' Returns True only if the role labels in column 1 include all five roles.
    ''' </summary>
    Private Function Kontrolle() As Boolean

        Dim Firma As Boolean = False
        Dim Anrede As Boolean = False
        Dim Vorname As Boolean = False
        Dim Nachname As Boolean = False
        Dim Mobil As Boolean = False

        For Each itm In Me.lvImport.Items

            ' Every row must already have a label, or SubItems(1) throws; the exception is caught
            ' in the import handler.
            Select Case itm.SubItems(1).Text
                Case iniEnum.Spalten.Firma.ToString
                    Firma = True
                    Exit Select
                Case iniEnum.Spalten.Anrede.ToString
                    Anrede = True
                    Exit Select
                Case iniEnum.Spalten.Vorname.ToString
                    Vorname = True
                    Exit Select
                Case iniEnum.Spalten.Nachname.ToString
                    Nachname = True
                    Exit Select
                Case iniEnum.Spalten.Mobilnummer.ToString
                    Mobil = True
                    Exit Select
                Case Else

            End Select

        Next

        ' A duplicate role does not count for anything; each flag only records whether a label is
        ' present.
        Return Firma And Anrede And Vorname And Nachname And Mobil

    End Function

End Class
