''' <summary>
''' Edits one recipient record in a form. The constructor builds the ini settings, which later
''' supply the database file path and log path for saving. The caller sets RecordId and Tabelle,
''' which are used only when saving. Editing the name fields enables the save button, and emptying
''' the mobile number disables it. Saving passes the five field texts, the table and the id to
''' SQLiteArbeit.EmpfaengerAendern, then closes the form.
''' </summary>
Public Class EmpfaengerAendern

    Private _ID As String
    Private _Tabelle As String
    Private _ini As IniSettings
    ''' <summary>
    ''' Creates the settings object once from both paths and keeps it for the form's lifetime; it is
    ''' read only in the save handler.
    ''' </summary>
    Sub New(ByVal _iniSystem As String, ByVal _logpfad As String)
        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()
        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
        _ini = New IniSettings(_iniSystem, _logpfad)
    End Sub

    Public Property RecordId As String
        Get
            Return _ID
        End Get
        Set(ByVal value As String)
            _ID = value
        End Set
    End Property

    Public Property Tabelle() As String
        Get
            Return _Tabelle
        End Get
        Set(ByVal value As String)
            _Tabelle = value
        End Set
    End Property


    Private Sub btAbbrechen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btAbbrechen.Click
        Me.Close()
    End Sub

    Private Sub txtFirma_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFirma.TextChanged
        btSpeichern.Enabled = True
    End Sub

    Private Sub txtAnrede_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAnrede.TextChanged
        btSpeichern.Enabled = True
    End Sub

    Private Sub txtVorname_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtVorname.TextChanged
        btSpeichern.Enabled = True
    End Sub

    Private Sub txtNachname_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNachname.TextChanged
        btSpeichern.Enabled = True
    End Sub

    Private Sub txtMobilnummer_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMobilnummer.TextChanged

        ' Only an empty mobile number disables saving. Emptying another field leaves saving
        ' enabled, and typing in another field re-enables it even while the number is empty.
        If txtMobilnummer.Text = String.Empty Then
            btSpeichern.Enabled = False
        Else
            btSpeichern.Enabled = True
        End If

    End Sub

    Private Sub txtMobilnummer_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtMobilnummer.KeyPress

        Dim _keyac As Integer

        _keyac = Asc(e.KeyChar)

        ' Digits 0–9 (codes 48–57) always pass. The empty cases let Backspace (8), +, /, \, -, (
        ' and ) through. Any other character, such as 'a' (97), is marked handled and never
        ' reaches the box.
        If _keyac < 48 OrElse _keyac > 57 Then

            Select Case _keyac
                Case 8
                Case 43
                Case 47
                Case 92
                Case 45
                Case 40
                Case 41
                Case Else
                    e.Handled = True
            End Select

        End If

    End Sub

    Private Sub txtMobilnummer_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtMobilnummer.KeyDown

        ' The KeyPress filter rejects control characters such as Ctrl+V (code 22), so the
        ' clipboard shortcuts are performed here and their key press is suppressed. The equality
        ' test matches Ctrl alone, not Ctrl+Shift.
        If e.Modifiers = Keys.Control Then
            Select Case e.KeyCode
                Case Keys.C
                    txtMobilnummer.Copy()
                    e.SuppressKeyPress = True
                Case Keys.V
                    txtMobilnummer.Paste()
                    e.SuppressKeyPress = True
                Case Keys.A
                    txtMobilnummer.SelectAll()
                    e.SuppressKeyPress = True
                Case Keys.X
                    txtMobilnummer.Cut()
                    e.SuppressKeyPress = True
            End Select
        End If
    End Sub

    Private Sub btSpeichern_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btSpeichern.Click

        ' A fresh SQLiteArbeit is built for each save, using the paths from the ini settings.
        Dim _sql As New SQLiteArbeit(_ini.DateiPfad, _ini.LogPfad)

        ' The record is picked by _ID within _Tabelle; both stay Nothing unless the caller set the
        ' properties first.
        _sql.EmpfaengerAendern(_Tabelle, txtFirma.Text, txtAnrede.Text, txtVorname.Text, txtNachname.Text, txtMobilnummer.Text, _ID)

        Me.Close()

    End Sub

    Private Sub EmpfaengerAendern_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The icon is built from the resource bitmap's HICON handle.
        Me.Icon = System.Drawing.Icon.FromHandle(My.Resources.Programmsymbol().GetHicon)

    End Sub
End Class
