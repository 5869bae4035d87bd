''' <summary>
''' A dialog that lets the user choose a target list from the SQLite store and copies the given
''' recipients into it. If a source list name is passed, each recipient copied is also deleted from
''' that source, which turns the copy into a move. The constructor stores the rows and source, and
''' Load fills the combo box. The select button then processes every row, marks any failure by
''' setting DialogResult to Cancel, warns once and closes.
''' </summary>
Public Class ListeWaehlen
    ''' <summary>
    ''' Each array is one recipient row, indexed by the iniEnum.Spalten positions read in
    ''' btAuswaehlen_Click.
    ''' </summary>
    Private ueListen As List(Of String())

    ''' <summary>
    ''' Name of the list recipients are deleted from after being copied into the chosen list.
    ''' </summary>
    Private uQuelle As String

    Private INI As IniSettings

    Public Sub New(ByVal Listen As List(Of String()), _iniSystem As String, _logpfad As String, Optional ByVal Quelle As String = "")
        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
        INI = New IniSettings(_iniSystem, _logpfad)

        ueListen = Listen
        uQuelle = Quelle
    End Sub

    Private Sub ListeWaehlen_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
        Me.Icon = Icon.FromHandle(My.Resources.Programmsymbol().GetHicon)

        ListFullfill()
    End Sub

    Private Sub ListFullfill()
        Try
            ' Remember the current selection before the items are cleared, so it can be restored
            ' after reloading.
            Dim lTempListe As String = CStr(cmbListen.SelectedItem)

            Dim dbManager As New SQLiteArbeit(INI.DateiPfad, INI.LogPfad)

            cmbListen.Items.Clear()

            ' A Nothing result leaves the combo box empty, so no list is preselected.
            If dbManager.ListenListe() IsNot Nothing Then
                For Each u As String In dbManager.ListenListe()
                    cmbListen.Items.Add(u)
                Next
            End If

            ' In Visual Basic, CStr(Nothing) compares equal to String.Empty, so with no prior
            ' selection the first list is selected.
            If lTempListe = String.Empty Then
                If cmbListen.Items.Count > 0 Then
                    cmbListen.SelectedIndex = 0
                End If
            Else
                cmbListen.SelectedItem = lTempListe
            End If
        Catch ex As Exception
            MessageBox.Show(ex.ToString)
        End Try
    End Sub


    Private Sub btAuswaehlen_Click(sender As System.Object, e As System.EventArgs) Handles btAuswaehlen.Click
        Try
            Dim dbManager As New SQLiteArbeit(INI.DateiPfad, INI.LogPfad)

            ' A failing row does not stop the loop; later rows are still tried and only Cancel is
            ' recorded.
            For Each u() As String In ueListen
                'neuer Teilnehmer
                If dbManager.EmpfaengerErstellen(CStr(cmbListen.SelectedItem), u(iniEnum.Spalten.Firma), u(iniEnum.Spalten.Anrede), u(iniEnum.Spalten.Vorname), u(iniEnum.Spalten.Nachname), u(iniEnum.Spalten.Mobilnummer)) Then
                    ' Deletion runs only after creation in the target succeeded, so a failed copy
                    ' never removes the recipient from its source.
                    If uQuelle IsNot "" Then
                        If Not dbManager.EmpfaengerLoeschen(uQuelle, u(iniEnum.Spalten.Id)) Then Me.DialogResult = Windows.Forms.DialogResult.Cancel
                    End If
                Else
                    Me.DialogResult = Windows.Forms.DialogResult.Cancel
                End If
            Next
        Catch ex As Exception
            ' Recipients processed before the exception stay moved.
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
        End Try
        ' Reads back the Cancel that any earlier failure set, so one warning covers all failed
        ' rows.
        If Me.DialogResult = Windows.Forms.DialogResult.Cancel Then
            MessageBox.Show("Es konnten nicht alle Empfänger übernommen werden.", "Achtung", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If

        Me.Close()
    End Sub

    Private Sub btAbbrechen_Click(sender As System.Object, e As System.EventArgs) Handles btAbbrechen.Click
        ' Closes without touching the database.
        Me.Close()
    End Sub
End Class
