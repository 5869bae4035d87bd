''' <summary>
''' Shows a login and trial-registration dialog whose settings live in INI files under the shared
''' application-data folder. The constructor fixes the base folder. Load then starts the update
''' check and calls BasisLader to create mLoginIni and mIni, and when a password was saved it fills
''' the fields and logs in by itself. Credentials are checked through the Send2 account-limit call,
''' and MainForm opens on success. The checkbox handlers write the save-password and proxy choices
''' straight into mLoginIni, and the two proxy boxes switch each other off. Registration runs
''' DatenPruefung, then sends the form fields with the chosen proxy settings.
''' </summary>
Public Class LoginForm

    ''' <summary>
    ''' Settings from mainconfig.ini: the saved user, password, save flag, proxy flags and the paths
    ''' handed to MainForm; it stays Nothing until BasisLader runs.
    ''' </summary>
    Private mLoginIni As IniSettings
    ''' <summary>
    ''' Base folder for all configuration files; it ends with a backslash so that file names can be
    ''' appended directly.
    ''' </summary>
    Private mOrdnerCommon As String
    Private mIni As IniPartner

    ''' <summary>
    ''' Data subfolder, passed to both INI objects.
    ''' </summary>
    Private mOrdDat As String

    Sub New()

        mOrdnerCommon = System.Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "\TorreLix\"

        InitializeComponent()

    End Sub
    Private Sub LoginForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        Me.Icon = System.Drawing.Icon.FromHandle(My.Resources.Programmsymbol().GetHicon)

        ' Configures the update check so the user can choose a remind-later interval and no
        ' download page is opened, then starts it against the configured feed.
        AutoUpdaterDotNET.AutoUpdater.LetUserSelectRemindLater = True
        AutoUpdaterDotNET.AutoUpdater.OpenDownloadPage = False
        AutoUpdaterDotNET.AutoUpdater.AppCastURL = "https://www.produkt-seite.example/update.xml"
        AutoUpdaterDotNET.AutoUpdater.Start()

        ' Blocks the UI thread for half a second before settings are loaded.
        System.Threading.Thread.Sleep(500)

        ' Must come before the SavePassword check, because mLoginIni is only created here.
        BasisLader()

        If mLoginIni.SavePassword = True Then

            cbPWspeichern.Checked = True
            txtUser.Text = mLoginIni.User
            txtPasswort.Text = mLoginIni.Password

            ' Auto-login is skipped when a MainForm is already open, so a second main window is
            ' not created.
            If IstMainFormGeladen() = False Then

                LoginbuttonKlick()
            End If

        End If

    End Sub

    Private Sub btLogin_Click_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles btLogin.Click

        LoginbuttonKlick()

    End Sub
    Private Sub txtPasswort_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPasswort.KeyDown

        If e.KeyCode = Windows.Forms.Keys.Enter Then

            LoginbuttonKlick()

        End If

    End Sub
    ''' <summary>
    ''' Used by the button, the Enter key in the password box and the auto-login in Load.
    ''' </summary>
    Private Sub LoginbuttonKlick()

        Dim sMs As New TorreLix.Send2.Sms
        Dim erg As String
        erg = sMs.GetAccountLimit(txtUser.Text, txtPasswort.Text)

        ' The integer 0 is converted to the string "0", so any result starting with "0" counts as
        ' success; for example "0..." logs in and "12..." shows the failure text.
        If erg.StartsWith(0) = True Then
            lblFehlermeldung.Text = "Login erfolgreich. Bitte warten....!"

            Dim lizenz As New TorreLix.Send2.LizenzVerarbeitung(mLoginIni.LizenzPfad)
            lizenz.Username = txtUser.Text
            lizenz.Passwort = txtPasswort.Text

            ' MainForm receives both INI file paths and the log path.
            Dim ma As New MainForm(mLoginIni.DateiPfad, mIni.DateiPfad, mLoginIni.LogPfad)

            ' Credentials are written into the settings only after a successful check, so failed
            ' attempts leave the stored values as they were.
            mLoginIni.Password = txtPasswort.Text
            mLoginIni.User = txtUser.Text

            ma.Show()

            Me.Close()

        Else
            lblFehlermeldung.Text = "Login fehlgeschlagen !"
        End If
    End Sub
    ''' <summary>
    ''' Mirrors the checkbox into the settings; it also fires when Load ticks the box, which just
    ''' writes True again.
    ''' </summary>
    Private Sub cbPWspeichern_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbPWspeichern.CheckedChanged

        If Me.cbPWspeichern.Checked = True Then
            mLoginIni.SavePassword = True
        Else
            mLoginIni.SavePassword = False
        End If

    End Sub
    Private Sub btAbbrechen2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btAbbrechen2.Click

        Me.Close()

    End Sub
    ''' <summary>
    ''' Checks the fields in a fixed order and stops at the first failure with a warning. Company,
    ''' first name, last name and town are rejected when empty or made only of spaces. The port is
    ''' checked only when an individual proxy is chosen, and this keeps the later Integer.Parse from
    ''' failing.
    ''' </summary>
    Private Function DatenPruefung() As Boolean

        If txtFirma.Text = String.Empty Or txtFirma.Text.Replace(" ", "") = String.Empty Then
            MessageBox.Show("Bitte geben Sie eine Firma ein. ", "Hinweis", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        ElseIf txtVorName.Text = String.Empty Or txtVorName.Text.Replace(" ", "") = String.Empty Then
            MessageBox.Show("Bitte geben Sie einen Vornamen ein. ", "Info", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        ElseIf txtNachname.Text = String.Empty Or txtNachname.Text.Replace(" ", "") = String.Empty Then
            MessageBox.Show("Bitte geben Sie mindestens einen Nachnamen ein. ", "Info", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        ElseIf txtOrt.Text = String.Empty Or txtOrt.Text.Replace(" ", "") = String.Empty Then
            MessageBox.Show("Bitte geben eine Ort ein. ", "Info", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        ElseIf cbProxyIndividuell.Checked AndAlso Not Integer.TryParse(txtProPort.Text, 0) Then
            MessageBox.Show("Bitte geben Sie einen gültigen Proxy-Port ein. ", "Info", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        Else

            ' Germany needs exactly five digits and any other country exactly four, so "1234"
            ' passes for a non-German country while "12345" fails there.
            If (cmbLand.SelectedItem = "Deutschland") Then

                If (txtPLZ.Text Like "[0-9][0-9][0-9][0-9][0-9]") Then

                Else
                    MessageBox.Show("Bitte geben Sie eine 5-stellige PLZ in Deutschland an. ", "Info", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Return False
                End If

            ElseIf (txtPLZ.Text Like "[0-9][0-9][0-9][0-9]") Then

            Else
                MessageBox.Show("Bitte geben Sie eine 4-stellige PLZ in " & cmbLand.SelectedItem & " an. ", "Info", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            End If
            If Not txtEmail.Text Like "*@*.*" Then
                MessageBox.Show("Bitte geben Sie Ihre korrekte E-Mail Adresse an. ", "Info", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            End If

            If Not txtEmail.Text = txtEmailKontrolle.Text Then
                MessageBox.Show("E-Mail Adressen stimmen nicht überein. ", "Info", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            End If

            Return True
        End If

    End Function
    Private Sub btRegistrieren_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btRegistrieren.Click

        If DatenPruefung() Then

            Dim reg As New TorreLix.Send2.Registrierung
            ' The same registration type is sent on every registration.
            reg.Registerart = TorreLix.Send2.Registrierung.EnumRegisterArt.NEW_SwProTestOhneAbbuchung
            reg.Firma = txtFirma.Text
            reg.Vorname = txtVorName.Text
            reg.Nachname = txtNachname.Text
            reg.Strasse = txtStrasse.Text
            reg.PLZ = txtPLZ.Text
            reg.Ort = txtOrt.Text
            reg.Land = cmbLand.Text
            reg.Telefon = txtTelefon.Text
            reg.KundenEMailadresse = txtEmail.Text
            reg.Gutscheincode = ""
            reg.Computername = System.Environment.MachineName
            reg.Username = System.Environment.UserName

            ' At most one proxy box can be ticked because their handlers clear each other, so at
            ' most one of the first two branches sets ProxyTyp, and no proxy is the fallback.
            If Me.cbProxyDefault.CheckState = CheckState.Checked Then
                reg.ProxyTyp = TorreLix.Send2.Sms.ProxyTyp.StandardProxy
            End If
            If Me.cbProxyIndividuell.CheckState = CheckState.Checked Then
                reg.ProxyTyp = TorreLix.Send2.Sms.ProxyTyp.IndividuellerProxy
                reg.ProxyServer = txtProServer.Text
                reg.ProxyPort = Integer.Parse(txtProPort.Text)
                reg.ProxyUsername = txtProUser.Text
                reg.ProxyPasswort = txtProPasswort.Text
            End If

            If Me.cbProxyDefault.CheckState = CheckState.Unchecked And Me.cbProxyIndividuell.CheckState = CheckState.Unchecked Then
                reg.ProxyTyp = TorreLix.Send2.Sms.ProxyTyp.KeinProxy
            End If

            Dim ergStr As String = String.Empty
            ergStr = reg.RegistrierungNew()

            ' The reply is split at null characters, and its first field is read as a numeric code
            ' in the error case.
            Dim ergArr() As String = ergStr.Split(Chr(0))

            Dim mSms As New TorreLix.Send2.Sms

            ' A reply starting with "5642" is treated as an accepted registration. Any other reply
            ' has its first field turned into readable text by FehlerKlarTextzurueckgeben.
            If ergStr.StartsWith("5642") Then
                MessageBox.Show("Vielen Dank für Ihre Testregistrierung.  " & vbCrLf & _
                "Wir schicken Ihnen nach einer Prüfung Ihrer Daten einen Freischaltcode an Ihre E-Mail " & _
                 vbCrLf & "'" & txtEmail.Text & "' " & _
          "              zu.  " & vbCrLf & _
          "               " & vbCrLf & _
          "Bitte bewahren Sie Ihre E-Mail an '" & txtEmail.Text & "' auf, da Sie den Freischaltcode für eine erstmalige Anmeldung" & vbCrLf & _
          "               benötigen. Bei Fragen wenden Sie sich an support@produkt-seite.example", "Info", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
            Else
                MessageBox.Show(mSms.FehlerKlarTextzurueckgeben(Integer.Parse(ergArr(0))) & ":" & vbCr & _
                                vbCrLf & "Support: support@produkt-seite.example", _
                                "Hinweis", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
            End If
        End If

    End Sub
    ''' <summary>
    ''' Ticking the default proxy clears the individual flag and unticks the other box. That fires
    ''' cbProxyIndividuell_CheckedChanged, which disables the proxy input fields.
    ''' </summary>
    Private Sub cbProxyDefault_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbProxyDefault.CheckedChanged

        If Me.cbProxyDefault.Checked = True Then
            mLoginIni.ProxyDefault = True
            mLoginIni.ProxyIndividuel = False
            Me.cbProxyIndividuell.Checked = False
        Else
            mLoginIni.ProxyDefault = False
        End If

    End Sub

    ''' <summary>
    ''' Matches open forms by their Name property, not by type.
    ''' </summary>
    Private Function IstMainFormGeladen() As Boolean

        For Each form In My.Application.OpenForms

            If form.Name.Equals("MainForm") Then
                Return True
            End If

        Next

        Return False

    End Function
    ''' <summary>
    ''' Digits (48 to 57) are accepted until the length limit for the selected country, 5 for
    ''' Germany and 4 otherwise, and 8 (backspace) always passes.
    ''' </summary>
    Private Sub txtPLZ_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPLZ.KeyPress

        Select Case Asc(e.KeyChar)
            Case 48 To 57
                If (cmbLand.SelectedItem = "Deutschland") Then
                    If txtPLZ.Text.Length = 5 Then e.Handled = True
                Else
                    If txtPLZ.Text.Length = 4 Then e.Handled = True
                End If
            Case 8
            Case Else : e.Handled = True ' Any other character is cancelled
        End Select

    End Sub
    ''' <summary>
    ''' The server, port, user and password fields are editable only while an individual proxy is
    ''' selected.
    ''' </summary>
    Private Sub cbProxyIndividuell_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbProxyIndividuell.CheckedChanged

        mLoginIni.ProxyIndividuel = cbProxyIndividuell.Checked
        If cbProxyIndividuell.Checked Then Me.cbProxyDefault.Checked = False
        txtProPasswort.Enabled = cbProxyIndividuell.Checked
        txtProPort.Enabled = cbProxyIndividuell.Checked
        txtProServer.Enabled = cbProxyIndividuell.Checked
        txtProUser.Enabled = cbProxyIndividuell.Checked

    End Sub
    Private Sub LoginForm_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize

        ' Forces a repaint after every size change.
        Me.Refresh()

    End Sub
    Private Sub BasisLader()

        Dim oIniPath As String
        Dim oIniP As String

        ' Guarantees the trailing backslash before the file and folder names are appended.
        If Not mOrdnerCommon.EndsWith("\") Then
            mOrdnerCommon &= "\"
        End If

        mOrdDat = mOrdnerCommon & "data\"
        oIniPath = mOrdnerCommon & "mainconfig.ini"
        oIniP = mOrdnerCommon & "config.ini"

        mLoginIni = New IniSettings(oIniPath, mOrdDat)
        mIni = New IniPartner(oIniP, mOrdDat)

        lblBuild.Text = "Version " & Application.ProductVersion & "."
        ' Selecting the first country means SelectedItem is set before the postcode checks read
        ' it.
        cmbLand.SelectedIndex = 0
        Me.Enabled = True

    End Sub
    Private Sub btAbbrechen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btAbbrechen.Click

        Me.Close()

    End Sub
    Private Sub PictureBox1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox1.Click

        ' Opens the product website in the default browser.
        Process.Start("http://www.produkt-seite.example/")

    End Sub
End Class
