''' <summary>
''' Form for managing lists stored through SQLiteArbeit: the user creates a list from a typed name
''' or deletes the one selected in the combo box. The constructor builds an IniSettings object that
''' supplies the database and log paths, and each handler opens a fresh SQLiteArbeit from them. On
''' load and after every create or delete, CbFuellen reloads the combo box from ListenListe and
''' keeps the previous selection where it can.
''' </summary>
Public Class ListenBearbeiten

    Private m_ini As IniSettings

    Public Sub New(ByVal _iniSystem As String, ByVal _logpfad As String)

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
        Me.m_ini = New IniSettings(_iniSystem, _logpfad)
    End Sub

#Region "Button"

#Region "Click"

    Private Sub ListenErstellen(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btAnlegen.Click
        Try

            Dim sl As New SQLiteArbeit(Me.m_ini.DateiPfad, Me.m_ini.LogPfad)
            ' The name is checked before creation. The combo box is refreshed whether or not
            ' creation succeeds, and any exception is swallowed without a message.
            If sl.ValidTablenName(txtListeErstellen.Text) = True Then
                If sl.ListeErstellen(txtListeErstellen.Text) = True Then
                    txtListeErstellen.Text = ""
                Else
                    MessageBox.Show("Die Liste : " & txtListeErstellen.Text & " konnte nicht erstellt werden !", "Achtung", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
            Else
                MessageBox.Show("Keinen gültigen Wert eingegeben.", "Achtung", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
            Me.CbFuellen()

        Catch ex As Exception

        End Try
    End Sub
#End Region


#End Region

    Private Sub CbFuellen()
        Try
            'check werte
            Dim sval As String
            ' The selection is saved before Clear removes it. In Visual Basic a Nothing selection
            ' compares equal to String.Empty, so the first fill selects index 0.
            sval = Me.cmbListen.SelectedItem

            Dim sl As New SQLiteArbeit(Me.m_ini.DateiPfad, Me.m_ini.LogPfad)

            'cmb listen auflisten
            Me.cmbListen.Items.Clear()
            If sl.ListenListe IsNot Nothing Then
                For Each item As String In sl.ListenListe
                    ' Entries whose text is False are skipped.
                    If item <> "False" Then
                        Me.cmbListen.Items.Add(item)
                    End If
                Next
            End If
            'cmb listen auswählen
            If sval = String.Empty Then
                ' If the list is empty, index 0 is out of range, and the exception lands in the
                ' empty Catch.
                Me.cmbListen.SelectedIndex = 0
            Else
                Me.cmbListen.SelectedItem = sval
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub Listen_Bearbeiten_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Icon = System.Drawing.Icon.FromHandle(My.Resources.Programmsymbol().GetHicon)

        Me.CbFuellen()
    End Sub

    Private Sub ListeLoeschen(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btLoeschen.Click
        Dim sl As New SQLiteArbeit(Me.m_ini.DateiPfad, Me.m_ini.LogPfad)
        ' The table named by the selected item is deleted only after the user answers Yes, and
        ' then the combo box is rebuilt.
        If MessageBox.Show("Soll die Liste : '" & cmbListen.SelectedItem & vbCr & vbCr & "wirklich gelöscht werden ?" & cmbListen.SelectedItem, "Achtung Datenverlust" & cmbListen.SelectedItem, MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = Windows.Forms.DialogResult.Yes Then
            sl.TabelleLoeschen(cmbListen.SelectedItem)
            Me.CbFuellen()
        End If
    End Sub
End Class
