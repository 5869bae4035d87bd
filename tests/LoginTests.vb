Imports System.Reflection

''' <summary>
''' Each test builds its own Umgebung, so the INI file, data folder and account file are fresh, and
''' the login form is pointed at that folder before it is shown.
''' </summary>
Public Class LoginTests

    ''' <summary>A LoginForm whose common folder (CommonApplicationData\TorreLix\) is the test's folder.</summary>
    Private Shared Function Anmeldefenster(ByVal u As Umgebung) As torrelix.LoginForm
        Dim login As New torrelix.LoginForm()
        ' The private field is set before Show, so anything the form reads while loading already
        ' comes from the test folder; the value ends in a backslash because the field holds a
        ' folder prefix.
        GetType(torrelix.LoginForm).GetField("mOrdnerCommon", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(login, u.Ordner & "\")
        login.Show()
        ' DoEvents lets the form's load handlers run before the test types into its controls.
        Application.DoEvents()
        Return login
    End Function

    <Fact>
    Public Sub Login_OeffnetHauptfensterOderMeldetFehler()
        Dim u As New Umgebung()
        Dim login As torrelix.LoginForm = Anmeldefenster(u)
        login.txtUser.Text = "anna"
        login.txtPasswort.Text = "falsch"
        login.btLogin.PerformClick()
        ' A wrong password keeps the login form open, shows the error label and opens no main
        ' window.
        Assert.Equal("Login fehlgeschlagen !", login.lblFehlermeldung.Text)
        Assert.Empty(Application.OpenForms.OfType(Of torrelix.MainForm))

        login.txtPasswort.Text = "geheim"
        login.btLogin.PerformClick()
        ' After the right password, the main window opens and the login form is disposed; DoEvents
        ' processes the messages of that switch.
        Application.DoEvents()
        Dim haupt As torrelix.MainForm = Application.OpenForms.OfType(Of torrelix.MainForm).Single
        Assert.True(login.IsDisposed)
        ' The 20 credits are the default balance Umgebung writes into the account file, and the
        ' recipient list starts on "Adressen".
        Assert.Equal("20", haupt.tsslKontostand.Text)
        Assert.Equal("Adressen", haupt.cmbEmpfaengerListen.SelectedItem)
        haupt.Close()
    End Sub

    <Fact>
    Public Sub Registrierung_PrueftDatenUndWirdAufgezeichnet()
        Dim u As New Umgebung()
        Dim login As torrelix.LoginForm = Anmeldefenster(u)
        Dim registrierungen As String = Path.Combine(Umgebung.SmsOrdner, "registrierungen.txt")
        ' The registration file lies in the shared SmsOrdner, so it is deleted first to make the
        ' single-line check below hold.
        File.Delete(registrierungen)
        login.TabControl1.SelectedTab = login.TabPage2
        login.txtVorName.Text = "Anna"
        login.txtNachname.Text = "Muster"
        login.txtOrt.Text = "Berlin"
        login.txtPLZ.Text = "10115"
        login.txtEmail.Text = "anna@beispiel.de"
        login.txtEmailKontrolle.Text = "anna@beispiel.de"
        ' With no company, the click shows exactly one message box, whose text MitDialogen
        ' returns.
        Assert.Equal({"Bitte geben Sie eine Firma ein. "}, MitDialogen(Sub() login.btRegistrieren.PerformClick()).ToArray)

        login.txtFirma.Text = "Muster GmbH"
        login.txtPLZ.Text = "1011"
        Assert.Equal({"Bitte geben Sie eine 5-stellige PLZ in Deutschland an. "}, MitDialogen(Sub() login.btRegistrieren.PerformClick()).ToArray)
        ' A rejected registration writes nothing to the registration file.
        Assert.False(File.Exists(registrierungen))

        login.txtPLZ.Text = "10115"
        login.cbProxyIndividuell.Checked = True
        ' Ticking the individual proxy box without a port fails validation.
        Assert.Equal({"Bitte geben Sie einen gültigen Proxy-Port ein. "}, MitDialogen(Sub() login.btRegistrieren.PerformClick()).ToArray)
        login.cbProxyIndividuell.Checked = False
        Dim meldungen As List(Of String) = MitDialogen(Sub() login.btRegistrieren.PerformClick())
        Assert.StartsWith("Vielen Dank für Ihre Testregistrierung.", meldungen.Single)
        Dim zeile As String = File.ReadAllLines(registrierungen).Single
        ' The saved line is tab-separated, with company, first name and last name next to each
        ' other.
        Assert.Contains(vbTab & "Muster GmbH" & vbTab & "Anna" & vbTab & "Muster" & vbTab, zeile)
        Assert.Contains(vbTab & "anna@beispiel.de" & vbTab, zeile)
        login.Close()
    End Sub

End Class
