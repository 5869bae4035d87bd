''' <summary>
''' Dieses Formular wird sowohl im Empfängermanager als auch im Empfänger-Tool verwendet.
''' 
''' </summary>
''' <remarks>Zu beachten: Die Tabelle die beschrieben werden soll, wird über die globale Eigenschaft Tabelle bestimmt.
''' Diese muss von dem anderen Formular aus gesetzt werden.</remarks>
Public Class EmpfaengerErstellen
    ''' <summary>
    ''' This stays Nothing until the calling form sets Tabelle.
    ''' </summary>
    Private _tabelle As String
    Private _sysini As IniSettings

    ''' <summary>
    ''' Konstruktor des Formulars. Ein ini-Objekt wird erstellt.
    ''' </summary>
    ''' <param name="_iniSystem">Absoluter Pfad zur system.ini Datei</param>
    ''' <param name="_logpfad">Absoluter Pfad zur sms-ware.log am Datei. Logpfad</param>
    ''' <remarks></remarks>
    Public Sub New(ByVal _iniSystem As String, ByVal _logpfad As String)
        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
        _sysini = New IniSettings(_iniSystem, _logpfad)
    End Sub

    ''' <summary>
    ''' Gibt die zu bescheibende Tablle zurück bzw. setzt sie über die Eigenschaft.
    ''' </summary>
    ''' <value>Muss gesetzt sein</value>
    ''' <returns>Gibt den Namen der Tabelle zurück</returns>
    ''' <remarks>Muss vor der Anzeige des Formulars gesetzt werden.</remarks>
    Public Property Tabelle As String
        Get
            Return _tabelle
        End Get
        Set(value As String)
            ' The value is stored unchecked.
            _tabelle = value
        End Set
    End Property


    ''' <summary>
    ''' Hier wird bei einem Klick auf btAbbrechen das Formular geschlossen.
    ''' </summary>
    ''' <param name="sender"> Object</param>
    ''' <param name="e">EventArgs</param>
    ''' <remarks></remarks>
    Private Sub btAbbrechen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btAbbrechen.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Diese Ereignisbehaldung sorgt dafür, dass kein leerer Empfänger, bzw. wenigstens die Mobilnummer, gespeichert werden kann.
    ''' </summary>
    ''' <param name="sender">Object</param>
    ''' <param name="e">EventArgs</param>
    ''' <remarks></remarks>
    Private Sub txtMobilnummer_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMobilnummer.TextChanged
        ' Any non-empty text enables saving, so a number made only of symbols such as "+" can be
        ' saved. The designer starts the button disabled.
        If Me.txtMobilnummer.Text = String.Empty Then
            Me.btSpeichern.Enabled = False
        Else
            Me.btSpeichern.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' Schreränkt die Zeicheneingabe in der txtMobilnummer ein.
    ''' </summary>
    ''' <param name="sender">Object</param>
    ''' <param name="e">KeyPressEventArgs</param>
    ''' <remarks>Nur Zahlen und wenige Sonderzeichen sind zulässig.</remarks>
    Private Sub txtMobilnummer_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtMobilnummer.KeyPress
        Select Case Asc(e.KeyChar)
            ' Accepted are the digits 0 to 9, Backspace (8) and the phone symbols + / \ - ( ).
            ' Every other typed character is marked as handled and never reaches the text box.
            Case 48 To 57, 8, 43, 47, 92, 45, 40, 41
            Case Else
                e.Handled = True
        End Select
    End Sub

    ''' <summary>
    ''' Steuerung für die txtMobilnummer. Es ist möglich Text zu kopieren, auszuschneiden und einzufügen.
    ''' </summary>
    ''' <param name="sender">Object</param>
    ''' <param name="e">KeyEventArgs</param>
    ''' <remarks>Es sind die Tastenkombinationen Strg+A, Strg+V, Strg+C und Strg+X möglich.</remarks>
    Private Sub txtMobilnummer_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtMobilnummer.KeyDown
        ' This matches only when Ctrl is the sole modifier, so combinations such as Ctrl+Shift
        ' fall through to the normal key handling.
        If e.Modifiers = Keys.Control Then
            'CTRL pressed
            Select Case e.KeyCode
                ' Copy
                Case Keys.C
                    Me.txtMobilnummer.Copy()
                    ' Suppressing the key press keeps the Ctrl control character from reaching
                    ' KeyPress, where the filter would reject it anyway.
                    e.SuppressKeyPress = True
                    'Paste
                Case Keys.V
                    Me.txtMobilnummer.Paste()
                    e.SuppressKeyPress = True
                    'Selectall
                Case Keys.A
                    Me.txtMobilnummer.SelectAll()
                    e.SuppressKeyPress = True
                    'Cut
                Case Keys.X
                    Me.txtMobilnummer.Cut()
                    e.SuppressKeyPress = True
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Speichert den Empfänger in die SQLite-DB
    ''' </summary>
    ''' <param name="sender">Object</param>
    ''' <param name="e">EventArgs</param>
    ''' <remarks>Sichert auch die Daten für txtFirma, txtAnrede, txtVorname, txtNachname</remarks>
    Private Sub btSpeichern_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btSpeichern.Click
        ' A new database object is built on each save from the paths read from the system ini. The
        ' target table is whatever Tabelle held when the button was clicked.
        Dim SQLite As SQLiteArbeit = New SQLiteArbeit(_sysini.DateiPfad, _sysini.LogPfad)
        SQLite.EmpfaengerErstellen(Tabelle, Me.txtFirma.Text, Me.txtAnrede.Text, Me.txtVorname.Text, Me.txtNachname.Text, Me.txtMobilnummer.Text)
        ' The dialog closes right after the write.
        Me.Close()
    End Sub

    ''' <summary>
    ''' Setzt das Programmsymbol
    ''' </summary>
    ''' <param name="sender">Object</param>
    ''' <param name="e">EventArgs</param>
    ''' <remarks></remarks>
    Private Sub EmpfaengerErstellen_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' This replaces the icon that InitializeComponent loaded from the form resources.
        Me.Icon = System.Drawing.Icon.FromHandle(My.Resources.Programmsymbol().GetHicon())
    End Sub
End Class
