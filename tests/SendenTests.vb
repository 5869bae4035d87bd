''' <summary>
''' Drives MainForm's send button as a user would and checks the outgoing file and account file that
''' Umgebung prepares in SmsOrdner. MitZweiEmpfaengern fills the Adressen list before the window
''' opens, so the grid shows two recipients. Each message costs one credit: 20 drops to 19 after one
''' message and to 17 after two more, both on screen and in the account file. With too little
''' credit, a message box appears and nothing is written.
''' </summary>
Public Class SendenTests

    Private Shared Function MitZweiEmpfaengern(ByVal u As Umgebung) As torrelix.MainForm
        Dim db As torrelix.SQLiteArbeit = u.Datenbank()
        ' The rows are stored before the window is created, so the window loads them.
        db.ListeErstellen("Adressen")
        db.EmpfaengerErstellen("Adressen", "Muster GmbH", "Frau", "Anna", "Muster", "01721234567")
        db.EmpfaengerErstellen("Adressen", "Beispiel AG", "Herr", "Bernd", "Beispiel", "0151-1234567")
        Return u.Hauptfenster()
    End Function

    <Fact>
    Public Sub Senden_EineNummerUndMehrereZeilenMitPlatzhaltern()
        Dim u As New Umgebung(Guthaben:=20)
        Dim haupt As torrelix.MainForm = MitZweiEmpfaengern(u)
        Assert.Equal("20", haupt.tsslKontostand.Text)

        haupt.txtEmfaenger.Text = "0171 1234567"
        haupt.txtNachricht.Text = "Hallo %VORNAME%"
        haupt.btSenden.PerformClick()
        ' Outgoing lines are tab-separated, with the sender, number and text in fields 1, 2 and 4;
        ' a number typed by hand is sent in +49 form and its text keeps the placeholders.
        Dim einzeln As String() = Umgebung.Ausgang().Single.Split(ControlChars.Tab)
        Assert.Equal({"Anonymous", "+491711234567", "Hallo %VORNAME%"}, {einzeln(1), einzeln(2), einzeln(4)})
        Assert.Equal("19", haupt.tsslKontostand.Text)

        ' Placeholders from the Variablen menu, inserted where the caret stands.
        haupt.txtNachricht.Text = "Guten Tag  , Ihre %FIRMA%"
        ' Position 10 is the first of the two spaces after "Guten Tag", so %ANREDE% lands between
        ' them.
        haupt.txtNachricht.SelectionStart = 10
        haupt.tscbVariablen.SelectedItem = "%ANREDE%"
        Ereignis(haupt.tscbVariablen, "OnKeyDown", New KeyEventArgs(Keys.Enter))
        ' IndexOf finds the space before the comma, and +1 puts the caret on the comma itself, so
        ' %NACHNAME% goes right before it.
        haupt.txtNachricht.SelectionStart = haupt.txtNachricht.Text.IndexOf(" , ") + 1
        haupt.tscbVariablen.SelectedItem = "%NACHNAME%"
        Ereignis(haupt.tscbVariablen, "OnKeyDown", New KeyEventArgs(Keys.Enter))
        Assert.Equal("Guten Tag %ANREDE% %NACHNAME%, Ihre %FIRMA%", haupt.txtNachricht.Text)

        haupt.dgvEmpfaenger.SelectAll()
        ' Selecting grid rows replaces the recipient box with a warning text.
        Assert.StartsWith("Achtung: ", haupt.txtEmfaenger.Text)
        haupt.btSenden.PerformClick()
        Dim mehrere As String() = Umgebung.Ausgang().Skip(1).ToArray
        Assert.Equal(2, mehrere.Length)
        ' Field 3 differs per line, so each match takes it from the line itself; placeholders are
        ' filled per recipient.
        Assert.Contains(mehrere, Function(z) z.EndsWith(ControlChars.Tab & "+491721234567" & ControlChars.Tab & z.Split(ControlChars.Tab)(3) & ControlChars.Tab & "Guten Tag Frau Muster, Ihre Muster GmbH"))
        Assert.Contains(mehrere, Function(z) z.EndsWith(ControlChars.Tab & "01511234567" & ControlChars.Tab & z.Split(ControlChars.Tab)(3) & ControlChars.Tab & "Guten Tag Herr Beispiel, Ihre Beispiel AG"))
        Assert.Equal("17", haupt.tsslKontostand.Text)
        Assert.Equal("17", Umgebung.Guthaben())
        haupt.Close()
    End Sub

    <Fact>
    Public Sub Senden_ZuWenigGuthabenSendetNichts()
        Dim u As New Umgebung(Guthaben:=1)
        Dim haupt As torrelix.MainForm = MitZweiEmpfaengern(u)
        haupt.txtNachricht.Text = "Hallo"
        haupt.dgvEmpfaenger.SelectAll()
        Dim meldungen As List(Of String) = MitDialogen(Sub() haupt.btSenden.PerformClick())
        ' The message names the one remaining credit, no line goes out and the stored balance
        ' stays at 1.
        Assert.StartsWith("Ihr Kredit reicht nicht für diese Nachricht aus. Es sind noch 1 Credits", meldungen.Single)
        Assert.Empty(Umgebung.Ausgang())
        Assert.Equal("1", Umgebung.Guthaben())
        haupt.Close()
    End Sub

End Class
