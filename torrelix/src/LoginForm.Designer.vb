<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LoginForm
    Inherits System.Windows.Forms.Form

    'Form überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(LoginForm))
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.lblFehlermeldung = New System.Windows.Forms.Label
        Me.btAbbrechen = New System.Windows.Forms.Button
        Me.btLogin = New System.Windows.Forms.Button
        Me.cbPWspeichern = New System.Windows.Forms.CheckBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtPasswort = New System.Windows.Forms.TextBox
        Me.txtUser = New System.Windows.Forms.TextBox
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.btAbbrechen2 = New System.Windows.Forms.Button
        Me.btRegistrieren = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.cmbLand = New System.Windows.Forms.ComboBox
        Me.txtEmailKontrolle = New System.Windows.Forms.TextBox
        Me.txtEmail = New System.Windows.Forms.TextBox
        Me.txtTelefon = New System.Windows.Forms.TextBox
        Me.txtOrt = New System.Windows.Forms.TextBox
        Me.txtPLZ = New System.Windows.Forms.TextBox
        Me.txtStrasse = New System.Windows.Forms.TextBox
        Me.txtNachname = New System.Windows.Forms.TextBox
        Me.txtVorName = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.txtFirma = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.txtProPasswort = New System.Windows.Forms.TextBox
        Me.txtProUser = New System.Windows.Forms.TextBox
        Me.txtProPort = New System.Windows.Forms.TextBox
        Me.txtProServer = New System.Windows.Forms.TextBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.cbProxyIndividuell = New System.Windows.Forms.CheckBox
        Me.cbProxyDefault = New System.Windows.Forms.CheckBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.TabPage4 = New System.Windows.Forms.TabPage
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.lblBuild = New System.Windows.Forms.Label
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.ShowToolTips = True
        Me.TabControl1.Size = New System.Drawing.Size(346, 400)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.lblFehlermeldung)
        Me.TabPage1.Controls.Add(Me.btAbbrechen)
        Me.TabPage1.Controls.Add(Me.btLogin)
        Me.TabPage1.Controls.Add(Me.cbPWspeichern)
        Me.TabPage1.Controls.Add(Me.Label2)
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Controls.Add(Me.txtPasswort)
        Me.TabPage1.Controls.Add(Me.txtUser)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(338, 374)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Login"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'lblFehlermeldung
        '
        Me.lblFehlermeldung.AutoSize = True
        Me.lblFehlermeldung.ForeColor = System.Drawing.Color.Red
        Me.lblFehlermeldung.Location = New System.Drawing.Point(125, 217)
        Me.lblFehlermeldung.Name = "lblFehlermeldung"
        Me.lblFehlermeldung.Size = New System.Drawing.Size(0, 13)
        Me.lblFehlermeldung.TabIndex = 7
        '
        'btAbbrechen
        '
        Me.btAbbrechen.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btAbbrechen.Location = New System.Drawing.Point(177, 286)
        Me.btAbbrechen.Name = "btAbbrechen"
        Me.btAbbrechen.Size = New System.Drawing.Size(98, 23)
        Me.btAbbrechen.TabIndex = 6
        Me.btAbbrechen.Text = "Abbrechen"
        Me.btAbbrechen.UseVisualStyleBackColor = True
        '
        'btLogin
        '
        Me.btLogin.Location = New System.Drawing.Point(62, 286)
        Me.btLogin.Name = "btLogin"
        Me.btLogin.Size = New System.Drawing.Size(98, 23)
        Me.btLogin.TabIndex = 5
        Me.btLogin.Text = "Login"
        Me.btLogin.UseVisualStyleBackColor = True
        '
        'cbPWspeichern
        '
        Me.cbPWspeichern.AutoSize = True
        Me.cbPWspeichern.Location = New System.Drawing.Point(128, 185)
        Me.cbPWspeichern.Name = "cbPWspeichern"
        Me.cbPWspeichern.Size = New System.Drawing.Size(118, 17)
        Me.cbPWspeichern.TabIndex = 4
        Me.cbPWspeichern.Text = "Passwort speichern"
        Me.cbPWspeichern.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Cursor = System.Windows.Forms.Cursors.SizeNESW
        Me.Label2.Location = New System.Drawing.Point(60, 149)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(50, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Kennwort"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Cursor = System.Windows.Forms.Cursors.SizeNESW
        Me.Label1.Location = New System.Drawing.Point(60, 111)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(55, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Benutzer :"
        '
        'txtPasswort
        '
        Me.txtPasswort.Location = New System.Drawing.Point(128, 149)
        Me.txtPasswort.Name = "txtPasswort"
        Me.txtPasswort.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPasswort.Size = New System.Drawing.Size(164, 20)
        Me.txtPasswort.TabIndex = 1
        '
        'txtUser
        '
        Me.txtUser.Location = New System.Drawing.Point(128, 111)
        Me.txtUser.Name = "txtUser"
        Me.txtUser.Size = New System.Drawing.Size(164, 20)
        Me.txtUser.TabIndex = 0
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.btAbbrechen2)
        Me.TabPage2.Controls.Add(Me.btRegistrieren)
        Me.TabPage2.Controls.Add(Me.GroupBox1)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(338, 374)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Registrieren"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'btAbbrechen2
        '
        Me.btAbbrechen2.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btAbbrechen2.Location = New System.Drawing.Point(201, 321)
        Me.btAbbrechen2.Name = "btAbbrechen2"
        Me.btAbbrechen2.Size = New System.Drawing.Size(103, 23)
        Me.btAbbrechen2.TabIndex = 2
        Me.btAbbrechen2.Text = "Abbrechen"
        Me.btAbbrechen2.UseVisualStyleBackColor = True
        '
        'btRegistrieren
        '
        Me.btRegistrieren.Location = New System.Drawing.Point(36, 321)
        Me.btRegistrieren.Name = "btRegistrieren"
        Me.btRegistrieren.Size = New System.Drawing.Size(135, 23)
        Me.btRegistrieren.TabIndex = 1
        Me.btRegistrieren.Text = "Registrieren / Probebetrieb"
        Me.btRegistrieren.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.cmbLand)
        Me.GroupBox1.Controls.Add(Me.txtEmailKontrolle)
        Me.GroupBox1.Controls.Add(Me.txtEmail)
        Me.GroupBox1.Controls.Add(Me.txtTelefon)
        Me.GroupBox1.Controls.Add(Me.txtOrt)
        Me.GroupBox1.Controls.Add(Me.txtPLZ)
        Me.GroupBox1.Controls.Add(Me.txtStrasse)
        Me.GroupBox1.Controls.Add(Me.txtNachname)
        Me.GroupBox1.Controls.Add(Me.txtVorName)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.txtFirma)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Location = New System.Drawing.Point(18, 16)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(303, 285)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Informationen zu Ihrem Unternehmen"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(229, 269)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(68, 13)
        Me.Label8.TabIndex = 19
        Me.Label8.Text = "* Pflichtfelder"
        '
        'cmbLand
        '
        Me.cmbLand.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbLand.FormattingEnabled = True
        Me.cmbLand.Items.AddRange(New Object() {"Deutschland", "Österreich", "Schweiz"})
        Me.cmbLand.Location = New System.Drawing.Point(124, 174)
        Me.cmbLand.Name = "cmbLand"
        Me.cmbLand.Size = New System.Drawing.Size(162, 21)
        Me.cmbLand.TabIndex = 16
        '
        'txtEmailKontrolle
        '
        Me.txtEmailKontrolle.Location = New System.Drawing.Point(124, 226)
        Me.txtEmailKontrolle.Name = "txtEmailKontrolle"
        Me.txtEmailKontrolle.Size = New System.Drawing.Size(162, 20)
        Me.txtEmailKontrolle.TabIndex = 18
        '
        'txtEmail
        '
        Me.txtEmail.Location = New System.Drawing.Point(124, 200)
        Me.txtEmail.Name = "txtEmail"
        Me.txtEmail.Size = New System.Drawing.Size(162, 20)
        Me.txtEmail.TabIndex = 17
        '
        'txtTelefon
        '
        Me.txtTelefon.Location = New System.Drawing.Point(124, 148)
        Me.txtTelefon.Name = "txtTelefon"
        Me.txtTelefon.Size = New System.Drawing.Size(162, 20)
        Me.txtTelefon.TabIndex = 15
        '
        'txtOrt
        '
        Me.txtOrt.Location = New System.Drawing.Point(177, 122)
        Me.txtOrt.Name = "txtOrt"
        Me.txtOrt.Size = New System.Drawing.Size(109, 20)
        Me.txtOrt.TabIndex = 14
        '
        'txtPLZ
        '
        Me.txtPLZ.Location = New System.Drawing.Point(124, 122)
        Me.txtPLZ.Name = "txtPLZ"
        Me.txtPLZ.Size = New System.Drawing.Size(47, 20)
        Me.txtPLZ.TabIndex = 13
        '
        'txtStrasse
        '
        Me.txtStrasse.Location = New System.Drawing.Point(124, 96)
        Me.txtStrasse.Name = "txtStrasse"
        Me.txtStrasse.Size = New System.Drawing.Size(162, 20)
        Me.txtStrasse.TabIndex = 12
        '
        'txtNachname
        '
        Me.txtNachname.Location = New System.Drawing.Point(205, 70)
        Me.txtNachname.Name = "txtNachname"
        Me.txtNachname.Size = New System.Drawing.Size(81, 20)
        Me.txtNachname.TabIndex = 11
        '
        'txtVorName
        '
        Me.txtVorName.Location = New System.Drawing.Point(124, 70)
        Me.txtVorName.Name = "txtVorName"
        Me.txtVorName.Size = New System.Drawing.Size(75, 20)
        Me.txtVorName.TabIndex = 10
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(15, 229)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(110, 13)
        Me.Label11.TabIndex = 9
        Me.Label11.Text = "Email Kontrolle E*:"
        '
        'txtFirma
        '
        Me.txtFirma.Location = New System.Drawing.Point(124, 44)
        Me.txtFirma.Name = "txtFirma"
        Me.txtFirma.Size = New System.Drawing.Size(162, 20)
        Me.txtFirma.TabIndex = 8
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(15, 99)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(42, 13)
        Me.Label10.TabIndex = 7
        Me.Label10.Text = "Straße*:"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(15, 73)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(106, 13)
        Me.Label9.TabIndex = 6
        Me.Label9.Text = "Vorname / Nachname*:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(15, 203)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(81, 13)
        Me.Label7.TabIndex = 4
        Me.Label7.Text = "Email Adresse E*:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(15, 151)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(43, 13)
        Me.Label6.TabIndex = 3
        Me.Label6.Text = "Telefon:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(15, 177)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(31, 13)
        Me.Label5.TabIndex = 2
        Me.Label5.Text = "Land:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(15, 125)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(69, 13)
        Me.Label4.TabIndex = 1
        Me.Label4.Text = "PLZ / Ort*:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(15, 47)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(36, 13)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Firma*:"
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.GroupBox2)
        Me.TabPage3.Controls.Add(Me.Label12)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(338, 374)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Proxy"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.txtProPasswort)
        Me.GroupBox2.Controls.Add(Me.txtProUser)
        Me.GroupBox2.Controls.Add(Me.txtProPort)
        Me.GroupBox2.Controls.Add(Me.txtProServer)
        Me.GroupBox2.Controls.Add(Me.Label16)
        Me.GroupBox2.Controls.Add(Me.Label15)
        Me.GroupBox2.Controls.Add(Me.Label14)
        Me.GroupBox2.Controls.Add(Me.Label13)
        Me.GroupBox2.Controls.Add(Me.cbProxyIndividuell)
        Me.GroupBox2.Controls.Add(Me.cbProxyDefault)
        Me.GroupBox2.Location = New System.Drawing.Point(21, 65)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(297, 190)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Optionen"
        '
        'txtProPasswort
        '
        Me.txtProPasswort.Enabled = False
        Me.txtProPasswort.Location = New System.Drawing.Point(118, 145)
        Me.txtProPasswort.Name = "txtProPasswort"
        Me.txtProPasswort.Size = New System.Drawing.Size(161, 20)
        Me.txtProPasswort.TabIndex = 9
        '
        'txtProUser
        '
        Me.txtProUser.Enabled = False
        Me.txtProUser.Location = New System.Drawing.Point(118, 119)
        Me.txtProUser.Name = "txtProUser"
        Me.txtProUser.Size = New System.Drawing.Size(161, 20)
        Me.txtProUser.TabIndex = 8
        '
        'txtProPort
        '
        Me.txtProPort.Enabled = False
        Me.txtProPort.Location = New System.Drawing.Point(118, 93)
        Me.txtProPort.Name = "txtProPort"
        Me.txtProPort.Size = New System.Drawing.Size(161, 20)
        Me.txtProPort.TabIndex = 7
        '
        'txtProServer
        '
        Me.txtProServer.Enabled = False
        Me.txtProServer.Location = New System.Drawing.Point(118, 67)
        Me.txtProServer.Name = "txtProServer"
        Me.txtProServer.Size = New System.Drawing.Size(161, 20)
        Me.txtProServer.TabIndex = 6
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(9, 122)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(101, 13)
        Me.Label16.TabIndex = 5
        Me.Label16.Text = "Proxy Benutzername :"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(9, 96)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(26, 13)
        Me.Label15.TabIndex = 4
        Me.Label15.Text = "Port:"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(9, 148)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(96, 13)
        Me.Label14.TabIndex = 3
        Me.Label14.Text = "Proxy Passwort    :"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(9, 70)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(67, 13)
        Me.Label13.TabIndex = 2
        Me.Label13.Text = "Proxy Server:"
        '
        'cbProxyIndividuell
        '
        Me.cbProxyIndividuell.AutoSize = True
        Me.cbProxyIndividuell.Location = New System.Drawing.Point(9, 46)
        Me.cbProxyIndividuell.Name = "cbProxyIndividuell"
        Me.cbProxyIndividuell.Size = New System.Drawing.Size(155, 17)
        Me.cbProxyIndividuell.TabIndex = 1
        Me.cbProxyIndividuell.Text = "Proxy-Einstellungen manuell"
        Me.cbProxyIndividuell.UseVisualStyleBackColor = True
        '
        'cbProxyDefault
        '
        Me.cbProxyDefault.AutoSize = True
        Me.cbProxyDefault.Location = New System.Drawing.Point(9, 23)
        Me.cbProxyDefault.Name = "cbProxyDefault"
        Me.cbProxyDefault.Size = New System.Drawing.Size(243, 17)
        Me.cbProxyDefault.TabIndex = 0
        Me.cbProxyDefault.Text = "Systemproxy verwenden (empfohlen)"
        Me.cbProxyDefault.UseVisualStyleBackColor = True
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(27, 17)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(252, 26)
        Me.Label12.TabIndex = 0
        Me.Label12.Text = "Hier können Sie zwischen dem Standard Proxy in Windows " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "bzw. Internet Explorer und " & _
            "einem manuellen Proxy auswählen"
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.PictureBox1)
        Me.TabPage4.Controls.Add(Me.Label17)
        Me.TabPage4.Controls.Add(Me.lblBuild)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(338, 374)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "Über"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = Global.torrelix.My.Resources.Resources.Logo()
        Me.PictureBox1.Location = New System.Drawing.Point(119, 297)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(201, 58)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox1.TabIndex = 2
        Me.PictureBox1.TabStop = False
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(78, 63)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(157, 195)
        Me.Label17.TabIndex = 1
        Me.Label17.Text = resources.GetString("Label17.Text")
        '
        'lblBuild
        '
        Me.lblBuild.AutoSize = True
        Me.lblBuild.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBuild.Location = New System.Drawing.Point(75, 34)
        Me.lblBuild.Name = "lblBuild"
        Me.lblBuild.Size = New System.Drawing.Size(81, 13)
        Me.lblBuild.TabIndex = 0
        Me.lblBuild.Text = "BuildNumber"
        '
        'LoginForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btAbbrechen
        Me.ClientSize = New System.Drawing.Size(346, 400)
        Me.Controls.Add(Me.TabControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "LoginForm"
        Me.Text = "TorreLix-Login"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtPasswort As System.Windows.Forms.TextBox
    Friend WithEvents txtUser As System.Windows.Forms.TextBox
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents lblFehlermeldung As System.Windows.Forms.Label
    Friend WithEvents btAbbrechen As System.Windows.Forms.Button
    Friend WithEvents btLogin As System.Windows.Forms.Button
    Friend WithEvents cbPWspeichern As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtFirma As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtEmailKontrolle As System.Windows.Forms.TextBox
    Friend WithEvents txtEmail As System.Windows.Forms.TextBox
    Friend WithEvents txtTelefon As System.Windows.Forms.TextBox
    Friend WithEvents txtOrt As System.Windows.Forms.TextBox
    Friend WithEvents txtPLZ As System.Windows.Forms.TextBox
    Friend WithEvents txtStrasse As System.Windows.Forms.TextBox
    Friend WithEvents txtNachname As System.Windows.Forms.TextBox
    Friend WithEvents txtVorName As System.Windows.Forms.TextBox
    Friend WithEvents cmbLand As System.Windows.Forms.ComboBox
    Friend WithEvents btAbbrechen2 As System.Windows.Forms.Button
    Friend WithEvents btRegistrieren As System.Windows.Forms.Button
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents cbProxyIndividuell As System.Windows.Forms.CheckBox
    Friend WithEvents cbProxyDefault As System.Windows.Forms.CheckBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtProPasswort As System.Windows.Forms.TextBox
    Friend WithEvents txtProUser As System.Windows.Forms.TextBox
    Friend WithEvents txtProPort As System.Windows.Forms.TextBox
    Friend WithEvents txtProServer As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents lblBuild As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
End Class
