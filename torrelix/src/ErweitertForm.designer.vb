<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ErweitertForm
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ErweitertForm))
        Me.btSpeichern = New System.Windows.Forms.Button
        Me.btSchließen = New System.Windows.Forms.Button
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.Einstellungen = New System.Windows.Forms.TabPage
        Me.Label1 = New System.Windows.Forms.Label
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.txtAntwortMail = New System.Windows.Forms.TextBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.txtProxyPasswort = New System.Windows.Forms.TextBox
        Me.txtProxyUser = New System.Windows.Forms.TextBox
        Me.txtProxyPort = New System.Windows.Forms.TextBox
        Me.txtProxyServer = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.cbProxyManuell = New System.Windows.Forms.CheckBox
        Me.cbProxyDefault = New System.Windows.Forms.CheckBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.lvAbsender = New System.Windows.Forms.ListView
        Me.Absender = New System.Windows.Forms.ColumnHeader
        Me.Absendernummer = New System.Windows.Forms.ColumnHeader
        Me.cbAbsenderVerwenden = New System.Windows.Forms.CheckBox
        Me.Textbausteine = New System.Windows.Forms.TabPage
        Me.lblZeichen = New System.Windows.Forms.Label
        Me.txtTextbausteine = New System.Windows.Forms.TextBox
        Me.cmsTextbausteine = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.VariableMitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripComboBox1 = New System.Windows.Forms.ToolStripComboBox
        Me.EinfügenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.KopierenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AusschneidenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.btTBLoeschen = New System.Windows.Forms.Button
        Me.btTBSpeichern = New System.Windows.Forms.Button
        Me.btTBNeu = New System.Windows.Forms.Button
        Me.cmbTextbausteine = New System.Windows.Forms.ComboBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Protokolle = New System.Windows.Forms.TabPage
        Me.txtLog = New System.Windows.Forms.TextBox
        Me.Bestellen = New System.Windows.Forms.TabPage
        Me.GroupBox8 = New System.Windows.Forms.GroupBox
        Me.llblShop = New System.Windows.Forms.LinkLabel
        Me.Label20 = New System.Windows.Forms.Label
        Me.GroupBox7 = New System.Windows.Forms.GroupBox
        Me.lblAuftragMail = New System.Windows.Forms.Label
        Me.lblAuftragName = New System.Windows.Forms.Label
        Me.lblAuftragWebadr = New System.Windows.Forms.Label
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.btBestellen = New System.Windows.Forms.Button
        Me.cmbBestellPaket = New System.Windows.Forms.ComboBox
        Me.txtBestellBemerkung = New System.Windows.Forms.TextBox
        Me.txtBestellEmail = New System.Windows.Forms.TextBox
        Me.txtBestellNName = New System.Windows.Forms.TextBox
        Me.txtBestellVName = New System.Windows.Forms.TextBox
        Me.txtBestellFirma = New System.Windows.Forms.TextBox
        Me.Label27 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.Lizenzdaten = New System.Windows.Forms.TabPage
        Me.btPWSpeichern = New System.Windows.Forms.Button
        Me.cbPWSpeichern = New System.Windows.Forms.CheckBox
        Me.txtPasswort = New System.Windows.Forms.TextBox
        Me.txtUsername = New System.Windows.Forms.TextBox
        Me.Label32 = New System.Windows.Forms.Label
        Me.Ueber = New System.Windows.Forms.TabPage
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.lblVersion = New System.Windows.Forms.Label
        Me.gbSMSPartner = New System.Windows.Forms.GroupBox
        Me.lblPartnerMail = New System.Windows.Forms.Label
        Me.lblPartnerWebadr = New System.Windows.Forms.Label
        Me.lblPartnerName = New System.Windows.Forms.Label
        Me.txtUebertext = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.TabControl1.SuspendLayout()
        Me.Einstellungen.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.Textbausteine.SuspendLayout()
        Me.cmsTextbausteine.SuspendLayout()
        Me.Protokolle.SuspendLayout()
        Me.Bestellen.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.Lizenzdaten.SuspendLayout()
        Me.Ueber.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbSMSPartner.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btSpeichern
        '
        Me.btSpeichern.Enabled = False
        Me.btSpeichern.Location = New System.Drawing.Point(154, 370)
        Me.btSpeichern.Name = "btSpeichern"
        Me.btSpeichern.Size = New System.Drawing.Size(132, 25)
        Me.btSpeichern.TabIndex = 0
        Me.btSpeichern.Text = "Speichern"
        Me.btSpeichern.UseVisualStyleBackColor = True
        '
        'btSchließen
        '
        Me.btSchließen.Location = New System.Drawing.Point(385, 370)
        Me.btSchließen.Name = "btSchließen"
        Me.btSchließen.Size = New System.Drawing.Size(132, 25)
        Me.btSchließen.TabIndex = 1
        Me.btSchließen.Text = "Schließen"
        Me.btSchließen.UseVisualStyleBackColor = True
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.Einstellungen)
        Me.TabControl1.Controls.Add(Me.Textbausteine)
        Me.TabControl1.Controls.Add(Me.Protokolle)
        Me.TabControl1.Controls.Add(Me.Bestellen)
        Me.TabControl1.Controls.Add(Me.Lizenzdaten)
        Me.TabControl1.Controls.Add(Me.Ueber)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(676, 355)
        Me.TabControl1.TabIndex = 2
        '
        'Einstellungen
        '
        Me.Einstellungen.Controls.Add(Me.Label1)
        Me.Einstellungen.Controls.Add(Me.GroupBox3)
        Me.Einstellungen.Controls.Add(Me.GroupBox2)
        Me.Einstellungen.Controls.Add(Me.GroupBox1)
        Me.Einstellungen.Location = New System.Drawing.Point(4, 22)
        Me.Einstellungen.Name = "Einstellungen"
        Me.Einstellungen.Size = New System.Drawing.Size(668, 329)
        Me.Einstellungen.TabIndex = 0
        Me.Einstellungen.Text = "Einstellungen"
        Me.Einstellungen.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(8, 19)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(150, 17)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Adressen / Proxy"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.txtAntwortMail)
        Me.GroupBox3.Location = New System.Drawing.Point(8, 263)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(305, 48)
        Me.GroupBox3.TabIndex = 2
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Kundenantwort E-Mail"
        '
        'txtAntwortMail
        '
        Me.txtAntwortMail.Location = New System.Drawing.Point(20, 19)
        Me.txtAntwortMail.Name = "txtAntwortMail"
        Me.txtAntwortMail.Size = New System.Drawing.Size(245, 20)
        Me.txtAntwortMail.TabIndex = 0
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.txtProxyPasswort)
        Me.GroupBox2.Controls.Add(Me.txtProxyUser)
        Me.GroupBox2.Controls.Add(Me.txtProxyPort)
        Me.GroupBox2.Controls.Add(Me.txtProxyServer)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.cbProxyManuell)
        Me.GroupBox2.Controls.Add(Me.cbProxyDefault)
        Me.GroupBox2.Location = New System.Drawing.Point(346, 52)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(303, 192)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Proxy"
        '
        'txtProxyPasswort
        '
        Me.txtProxyPasswort.Enabled = False
        Me.txtProxyPasswort.Location = New System.Drawing.Point(126, 143)
        Me.txtProxyPasswort.Name = "txtProxyPasswort"
        Me.txtProxyPasswort.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtProxyPasswort.Size = New System.Drawing.Size(154, 20)
        Me.txtProxyPasswort.TabIndex = 9
        '
        'txtProxyUser
        '
        Me.txtProxyUser.Enabled = False
        Me.txtProxyUser.Location = New System.Drawing.Point(126, 117)
        Me.txtProxyUser.Name = "txtProxyUser"
        Me.txtProxyUser.Size = New System.Drawing.Size(154, 20)
        Me.txtProxyUser.TabIndex = 8
        '
        'txtProxyPort
        '
        Me.txtProxyPort.Enabled = False
        Me.txtProxyPort.Location = New System.Drawing.Point(126, 91)
        Me.txtProxyPort.Name = "txtProxyPort"
        Me.txtProxyPort.Size = New System.Drawing.Size(154, 20)
        Me.txtProxyPort.TabIndex = 7
        '
        'txtProxyServer
        '
        Me.txtProxyServer.Enabled = False
        Me.txtProxyServer.Location = New System.Drawing.Point(126, 66)
        Me.txtProxyServer.Name = "txtProxyServer"
        Me.txtProxyServer.Size = New System.Drawing.Size(154, 20)
        Me.txtProxyServer.TabIndex = 6
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(6, 150)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(96, 13)
        Me.Label5.TabIndex = 5
        Me.Label5.Text = "Proxy Passwort:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(6, 124)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(101, 13)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "Proxy Benutzername"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(6, 98)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(26, 13)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Port"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 73)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(64, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Proxyserver:"
        '
        'cbProxyManuell
        '
        Me.cbProxyManuell.AutoSize = True
        Me.cbProxyManuell.Location = New System.Drawing.Point(8, 43)
        Me.cbProxyManuell.Name = "cbProxyManuell"
        Me.cbProxyManuell.Size = New System.Drawing.Size(155, 17)
        Me.cbProxyManuell.TabIndex = 1
        Me.cbProxyManuell.Text = "Manuell Proxy verwenden"
        Me.cbProxyManuell.UseVisualStyleBackColor = True
        '
        'cbProxyDefault
        '
        Me.cbProxyDefault.AutoSize = True
        Me.cbProxyDefault.Location = New System.Drawing.Point(8, 20)
        Me.cbProxyDefault.Name = "cbProxyDefault"
        Me.cbProxyDefault.Size = New System.Drawing.Size(243, 17)
        Me.cbProxyDefault.TabIndex = 0
        Me.cbProxyDefault.Text = "Die Proxy Daten des Internet Explorers verwenden"
        Me.cbProxyDefault.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.lvAbsender)
        Me.GroupBox1.Controls.Add(Me.cbAbsenderVerwenden)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 52)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(305, 192)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Absenderadressen"
        '
        'lvAbsender
        '
        Me.lvAbsender.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.Absender, Me.Absendernummer})
        Me.lvAbsender.FullRowSelect = True
        Me.lvAbsender.Location = New System.Drawing.Point(20, 43)
        Me.lvAbsender.Name = "lvAbsender"
        Me.lvAbsender.Size = New System.Drawing.Size(245, 94)
        Me.lvAbsender.TabIndex = 1
        Me.lvAbsender.UseCompatibleStateImageBehavior = False
        Me.lvAbsender.View = System.Windows.Forms.View.Details
        '
        'Absender
        '
        Me.Absender.Text = "Absender"
        Me.Absender.Width = 80
        '
        'Absendernummer
        '
        Me.Absendernummer.Text = "Adresse"
        Me.Absendernummer.Width = 161
        '
        'cbAbsenderVerwenden
        '
        Me.cbAbsenderVerwenden.AutoSize = True
        Me.cbAbsenderVerwenden.Location = New System.Drawing.Point(20, 150)
        Me.cbAbsenderVerwenden.Name = "cbAbsenderVerwenden"
        Me.cbAbsenderVerwenden.Size = New System.Drawing.Size(133, 17)
        Me.cbAbsenderVerwenden.TabIndex = 0
        Me.cbAbsenderVerwenden.Text = "Absender verwenden"
        Me.cbAbsenderVerwenden.UseVisualStyleBackColor = True
        '
        'Textbausteine
        '
        Me.Textbausteine.Controls.Add(Me.lblZeichen)
        Me.Textbausteine.Controls.Add(Me.txtTextbausteine)
        Me.Textbausteine.Controls.Add(Me.btTBLoeschen)
        Me.Textbausteine.Controls.Add(Me.btTBSpeichern)
        Me.Textbausteine.Controls.Add(Me.btTBNeu)
        Me.Textbausteine.Controls.Add(Me.cmbTextbausteine)
        Me.Textbausteine.Controls.Add(Me.Label6)
        Me.Textbausteine.Location = New System.Drawing.Point(4, 22)
        Me.Textbausteine.Name = "Textbausteine"
        Me.Textbausteine.Size = New System.Drawing.Size(668, 329)
        Me.Textbausteine.TabIndex = 1
        Me.Textbausteine.Text = "Textbausteine"
        Me.Textbausteine.UseVisualStyleBackColor = True
        '
        'lblZeichen
        '
        Me.lblZeichen.AutoSize = True
        Me.lblZeichen.Location = New System.Drawing.Point(18, 307)
        Me.lblZeichen.Name = "lblZeichen"
        Me.lblZeichen.Size = New System.Drawing.Size(111, 13)
        Me.lblZeichen.TabIndex = 6
        Me.lblZeichen.Text = "max 320 Zeichen"
        '
        'txtTextbausteine
        '
        Me.txtTextbausteine.ContextMenuStrip = Me.cmsTextbausteine
        Me.txtTextbausteine.Location = New System.Drawing.Point(21, 58)
        Me.txtTextbausteine.Multiline = True
        Me.txtTextbausteine.Name = "txtTextbausteine"
        Me.txtTextbausteine.Size = New System.Drawing.Size(630, 246)
        Me.txtTextbausteine.TabIndex = 5
        '
        'cmsTextbausteine
        '
        Me.cmsTextbausteine.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.VariableMitToolStripMenuItem, Me.ToolStripComboBox1, Me.EinfügenToolStripMenuItem, Me.KopierenToolStripMenuItem, Me.AusschneidenToolStripMenuItem})
        Me.cmsTextbausteine.Name = "cmsTextbausteine"
        Me.cmsTextbausteine.Size = New System.Drawing.Size(248, 119)
        '
        'VariableMitToolStripMenuItem
        '
        Me.VariableMitToolStripMenuItem.Name = "VariableMitToolStripMenuItem"
        Me.VariableMitToolStripMenuItem.Size = New System.Drawing.Size(247, 22)
        Me.VariableMitToolStripMenuItem.Text = "Variable mit dazugehörigem Inhalt einfügen:"
        '
        'ToolStripComboBox1
        '
        Me.ToolStripComboBox1.BackColor = System.Drawing.SystemColors.Window
        Me.ToolStripComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ToolStripComboBox1.Items.AddRange(New Object() {"Vornamen", "Zuname", "Firma", "Telefonnummer", "Mailadresse"})
        Me.ToolStripComboBox1.Name = "ToolStripComboBox1"
        Me.ToolStripComboBox1.Size = New System.Drawing.Size(187, 23)
        '
        'EinfügenToolStripMenuItem
        '
        Me.EinfügenToolStripMenuItem.Name = "EinfügenToolStripMenuItem"
        Me.EinfügenToolStripMenuItem.Size = New System.Drawing.Size(247, 22)
        Me.EinfügenToolStripMenuItem.Text = "Einfügen"
        '
        'KopierenToolStripMenuItem
        '
        Me.KopierenToolStripMenuItem.Name = "KopierenToolStripMenuItem"
        Me.KopierenToolStripMenuItem.Size = New System.Drawing.Size(247, 22)
        Me.KopierenToolStripMenuItem.Text = "Kopieren"
        '
        'AusschneidenToolStripMenuItem
        '
        Me.AusschneidenToolStripMenuItem.Name = "AusschneidenToolStripMenuItem"
        Me.AusschneidenToolStripMenuItem.Size = New System.Drawing.Size(247, 22)
        Me.AusschneidenToolStripMenuItem.Text = "Ausschneiden"
        '
        'btTBLoeschen
        '
        Me.btTBLoeschen.Location = New System.Drawing.Point(558, 29)
        Me.btTBLoeschen.Name = "btTBLoeschen"
        Me.btTBLoeschen.Size = New System.Drawing.Size(93, 23)
        Me.btTBLoeschen.TabIndex = 4
        Me.btTBLoeschen.Text = "Löschen"
        Me.btTBLoeschen.UseVisualStyleBackColor = True
        '
        'btTBSpeichern
        '
        Me.btTBSpeichern.Enabled = False
        Me.btTBSpeichern.Location = New System.Drawing.Point(459, 29)
        Me.btTBSpeichern.Name = "btTBSpeichern"
        Me.btTBSpeichern.Size = New System.Drawing.Size(93, 23)
        Me.btTBSpeichern.TabIndex = 3
        Me.btTBSpeichern.Text = "Speichern"
        Me.btTBSpeichern.UseVisualStyleBackColor = True
        '
        'btTBNeu
        '
        Me.btTBNeu.Location = New System.Drawing.Point(360, 29)
        Me.btTBNeu.Name = "btTBNeu"
        Me.btTBNeu.Size = New System.Drawing.Size(93, 23)
        Me.btTBNeu.TabIndex = 2
        Me.btTBNeu.Text = "Neu"
        Me.btTBNeu.UseVisualStyleBackColor = True
        '
        'cmbTextbausteine
        '
        Me.cmbTextbausteine.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTextbausteine.FormattingEnabled = True
        Me.cmbTextbausteine.Location = New System.Drawing.Point(21, 30)
        Me.cmbTextbausteine.Name = "cmbTextbausteine"
        Me.cmbTextbausteine.Size = New System.Drawing.Size(333, 21)
        Me.cmbTextbausteine.TabIndex = 1
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(18, 13)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(516, 13)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "Maximal 320 Zeichen sollten verwendet werden, um der Größe einer Nachricht gerech" & _
            "t zu werden."
        '
        'Protokolle
        '
        Me.Protokolle.Controls.Add(Me.txtLog)
        Me.Protokolle.Location = New System.Drawing.Point(4, 22)
        Me.Protokolle.Name = "Protokolle"
        Me.Protokolle.Size = New System.Drawing.Size(668, 329)
        Me.Protokolle.TabIndex = 2
        Me.Protokolle.Text = "Protokoll"
        Me.Protokolle.UseVisualStyleBackColor = True
        '
        'txtLog
        '
        Me.txtLog.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtLog.Location = New System.Drawing.Point(0, 0)
        Me.txtLog.Multiline = True
        Me.txtLog.Name = "txtLog"
        Me.txtLog.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtLog.Size = New System.Drawing.Size(668, 329)
        Me.txtLog.TabIndex = 0
        '
        'Bestellen
        '
        Me.Bestellen.Controls.Add(Me.GroupBox8)
        Me.Bestellen.Controls.Add(Me.GroupBox7)
        Me.Bestellen.Controls.Add(Me.GroupBox6)
        Me.Bestellen.Controls.Add(Me.GroupBox5)
        Me.Bestellen.Controls.Add(Me.Label17)
        Me.Bestellen.Location = New System.Drawing.Point(4, 22)
        Me.Bestellen.Name = "Bestellen"
        Me.Bestellen.Size = New System.Drawing.Size(668, 329)
        Me.Bestellen.TabIndex = 3
        Me.Bestellen.Text = "Bestellen"
        Me.Bestellen.UseVisualStyleBackColor = True
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.llblShop)
        Me.GroupBox8.Controls.Add(Me.Label20)
        Me.GroupBox8.Location = New System.Drawing.Point(381, 123)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(261, 85)
        Me.GroupBox8.TabIndex = 6
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "Online-Shop"
        '
        'llblShop
        '
        Me.llblShop.AutoSize = True
        Me.llblShop.Location = New System.Drawing.Point(6, 42)
        Me.llblShop.Name = "llblShop"
        Me.llblShop.Size = New System.Drawing.Size(65, 13)
        Me.llblShop.TabIndex = 1
        Me.llblShop.TabStop = True
        Me.llblShop.Text = "Online-Shop"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(6, 16)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(233, 26)
        Me.Label20.TabIndex = 0
        Me.Label20.Text = "Der Online-Shop stellt eine Möglichkeit" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "für Sie dar, direkt Vertragspaketverlängerungen d" & _
            "urchzuführen."
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.lblAuftragMail)
        Me.GroupBox7.Controls.Add(Me.lblAuftragName)
        Me.GroupBox7.Controls.Add(Me.lblAuftragWebadr)
        Me.GroupBox7.Location = New System.Drawing.Point(17, 244)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(342, 72)
        Me.GroupBox7.TabIndex = 3
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Auftrag erfolgt an:"
        '
        'lblAuftragMail
        '
        Me.lblAuftragMail.AutoSize = True
        Me.lblAuftragMail.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAuftragMail.Location = New System.Drawing.Point(9, 54)
        Me.lblAuftragMail.Name = "lblAuftragMail"
        Me.lblAuftragMail.Size = New System.Drawing.Size(111, 13)
        Me.lblAuftragMail.TabIndex = 2
        Me.lblAuftragMail.Text = "info@vendor.example"
        '
        'lblAuftragName
        '
        Me.lblAuftragName.AutoSize = True
        Me.lblAuftragName.Location = New System.Drawing.Point(9, 16)
        Me.lblAuftragName.Name = "lblAuftragName"
        Me.lblAuftragName.Size = New System.Drawing.Size(152, 13)
        Me.lblAuftragName.TabIndex = 0
        Me.lblAuftragName.Text = "Example Company"
        '
        'lblAuftragWebadr
        '
        Me.lblAuftragWebadr.AutoSize = True
        Me.lblAuftragWebadr.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAuftragWebadr.Location = New System.Drawing.Point(9, 35)
        Me.lblAuftragWebadr.Name = "lblAuftragWebadr"
        Me.lblAuftragWebadr.Size = New System.Drawing.Size(93, 13)
        Me.lblAuftragWebadr.TabIndex = 1
        Me.lblAuftragWebadr.Text = "www.vendor.example"
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.Label18)
        Me.GroupBox6.Controls.Add(Me.btBestellen)
        Me.GroupBox6.Controls.Add(Me.cmbBestellPaket)
        Me.GroupBox6.Controls.Add(Me.txtBestellBemerkung)
        Me.GroupBox6.Controls.Add(Me.txtBestellEmail)
        Me.GroupBox6.Controls.Add(Me.txtBestellNName)
        Me.GroupBox6.Controls.Add(Me.txtBestellVName)
        Me.GroupBox6.Controls.Add(Me.txtBestellFirma)
        Me.GroupBox6.Controls.Add(Me.Label27)
        Me.GroupBox6.Controls.Add(Me.Label24)
        Me.GroupBox6.Controls.Add(Me.Label23)
        Me.GroupBox6.Location = New System.Drawing.Point(17, 29)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(342, 209)
        Me.GroupBox6.TabIndex = 2
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Bestelldaten"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(9, 94)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(38, 13)
        Me.Label18.TabIndex = 11
        Me.Label18.Text = "Paket"
        '
        'btBestellen
        '
        Me.btBestellen.Location = New System.Drawing.Point(12, 170)
        Me.btBestellen.Name = "btBestellen"
        Me.btBestellen.Size = New System.Drawing.Size(311, 27)
        Me.btBestellen.TabIndex = 5
        Me.btBestellen.Text = "Bestellung absenden"
        Me.btBestellen.UseVisualStyleBackColor = True
        '
        'cmbBestellPaket
        '
        Me.cmbBestellPaket.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbBestellPaket.FormattingEnabled = True
        Me.cmbBestellPaket.Items.AddRange(New Object() {"Paket 1 [250 Textbausteine] 50,- €", "Paket 2 [500 Textbausteine] 75,- €", "Paket 3 [Permanent  Freischaltung] 250,- €"})
        Me.cmbBestellPaket.Location = New System.Drawing.Point(124, 91)
        Me.cmbBestellPaket.Name = "cmbBestellPaket"
        Me.cmbBestellPaket.Size = New System.Drawing.Size(199, 21)
        Me.cmbBestellPaket.TabIndex = 6
        '
        'txtBestellBemerkung
        '
        Me.txtBestellBemerkung.Location = New System.Drawing.Point(12, 118)
        Me.txtBestellBemerkung.Multiline = True
        Me.txtBestellBemerkung.Name = "txtBestellBemerkung"
        Me.txtBestellBemerkung.Size = New System.Drawing.Size(311, 46)
        Me.txtBestellBemerkung.TabIndex = 4
        Me.txtBestellBemerkung.Text = "Bitte geben Sie hier ihren Wunsch bezüglich ihres Paketes durch" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(neu/ausbau)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "FRS"
        '
        'txtBestellEmail
        '
        Me.txtBestellEmail.Location = New System.Drawing.Point(124, 65)
        Me.txtBestellEmail.Name = "txtBestellEmail"
        Me.txtBestellEmail.Size = New System.Drawing.Size(199, 20)
        Me.txtBestellEmail.TabIndex = 10
        '
        'txtBestellNName
        '
        Me.txtBestellNName.Location = New System.Drawing.Point(222, 39)
        Me.txtBestellNName.Name = "txtBestellNName"
        Me.txtBestellNName.Size = New System.Drawing.Size(101, 20)
        Me.txtBestellNName.TabIndex = 8
        '
        'txtBestellVName
        '
        Me.txtBestellVName.Location = New System.Drawing.Point(124, 39)
        Me.txtBestellVName.Name = "txtBestellVName"
        Me.txtBestellVName.Size = New System.Drawing.Size(92, 20)
        Me.txtBestellVName.TabIndex = 7
        '
        'txtBestellFirma
        '
        Me.txtBestellFirma.Location = New System.Drawing.Point(124, 13)
        Me.txtBestellFirma.Name = "txtBestellFirma"
        Me.txtBestellFirma.Size = New System.Drawing.Size(199, 20)
        Me.txtBestellFirma.TabIndex = 6
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(9, 68)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(76, 13)
        Me.Label27.TabIndex = 4
        Me.Label27.Text = "E-Mailadresse"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(9, 42)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(105, 13)
        Me.Label24.TabIndex = 1
        Me.Label24.Text = "Vorname / Nachname"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(9, 16)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(35, 13)
        Me.Label23.TabIndex = 0
        Me.Label23.Text = "Firma"
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.Label19)
        Me.GroupBox5.Location = New System.Drawing.Point(381, 29)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(261, 85)
        Me.GroupBox5.TabIndex = 1
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Paketbelegung"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(2, 16)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(261, 26)
        Me.Label19.TabIndex = 0
        Me.Label19.Text = "Sie können im Voraus bestellen, oder Ihr bestehendes" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Paket erweitern, verlängern à einfach oder verdoppeln!  "
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(26, 13)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(290, 13)
        Me.Label17.TabIndex = 0
        Me.Label17.Text = "Bitte wählen Sie die gewünschte Paketgröße und Preis aus."
        '
        'Lizenzdaten
        '
        Me.Lizenzdaten.Controls.Add(Me.Label9)
        Me.Lizenzdaten.Controls.Add(Me.Label8)
        Me.Lizenzdaten.Controls.Add(Me.btPWSpeichern)
        Me.Lizenzdaten.Controls.Add(Me.cbPWSpeichern)
        Me.Lizenzdaten.Controls.Add(Me.txtPasswort)
        Me.Lizenzdaten.Controls.Add(Me.txtUsername)
        Me.Lizenzdaten.Controls.Add(Me.Label32)
        Me.Lizenzdaten.Location = New System.Drawing.Point(4, 22)
        Me.Lizenzdaten.Name = "Lizenzdaten"
        Me.Lizenzdaten.Size = New System.Drawing.Size(668, 329)
        Me.Lizenzdaten.TabIndex = 4
        Me.Lizenzdaten.Text = "Lizenzdaten"
        Me.Lizenzdaten.UseVisualStyleBackColor = True
        '
        'btPWSpeichern
        '
        Me.btPWSpeichern.Location = New System.Drawing.Point(170, 192)
        Me.btPWSpeichern.Name = "btPWSpeichern"
        Me.btPWSpeichern.Size = New System.Drawing.Size(245, 23)
        Me.btPWSpeichern.TabIndex = 4
        Me.btPWSpeichern.Text = "Daten speichern"
        Me.btPWSpeichern.UseVisualStyleBackColor = True
        '
        'cbPWSpeichern
        '
        Me.cbPWSpeichern.AutoSize = True
        Me.cbPWSpeichern.Location = New System.Drawing.Point(170, 137)
        Me.cbPWSpeichern.Name = "cbPWSpeichern"
        Me.cbPWSpeichern.Size = New System.Drawing.Size(118, 17)
        Me.cbPWSpeichern.TabIndex = 3
        Me.cbPWSpeichern.Text = "Daten speichern"
        Me.cbPWSpeichern.UseVisualStyleBackColor = True
        '
        'txtPasswort
        '
        Me.txtPasswort.Location = New System.Drawing.Point(170, 111)
        Me.txtPasswort.Name = "txtPasswort"
        Me.txtPasswort.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPasswort.Size = New System.Drawing.Size(245, 20)
        Me.txtPasswort.TabIndex = 2
        Me.txtPasswort.Text = "Passwort"
        '
        'txtUsername
        '
        Me.txtUsername.Location = New System.Drawing.Point(170, 75)
        Me.txtUsername.Name = "txtUsername"
        Me.txtUsername.Size = New System.Drawing.Size(245, 20)
        Me.txtUsername.TabIndex = 1
        Me.txtUsername.Text = "Email bzw. Login Name"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.Location = New System.Drawing.Point(54, 38)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(201, 16)
        Me.Label32.TabIndex = 0
        Me.Label32.Text = "Bitte geben Sie ihre Anmeldedaten ein:"
        '
        'Ueber
        '
        Me.Ueber.Controls.Add(Me.PictureBox2)
        Me.Ueber.Controls.Add(Me.lblVersion)
        Me.Ueber.Controls.Add(Me.gbSMSPartner)
        Me.Ueber.Controls.Add(Me.txtUebertext)
        Me.Ueber.Controls.Add(Me.Label7)
        Me.Ueber.Controls.Add(Me.PictureBox1)
        Me.Ueber.Location = New System.Drawing.Point(4, 22)
        Me.Ueber.Name = "Ueber"
        Me.Ueber.Size = New System.Drawing.Size(668, 329)
        Me.Ueber.TabIndex = 5
        Me.Ueber.Text = "Über"
        Me.Ueber.UseVisualStyleBackColor = True
        '
        'PictureBox2
        '
        Me.PictureBox2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox2.Image = Global.torrelix.My.Resources.Resources.Logo()
        Me.PictureBox2.Location = New System.Drawing.Point(8, 3)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(198, 65)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox2.TabIndex = 5
        Me.PictureBox2.TabStop = False
        '
        'lblVersion
        '
        Me.lblVersion.AutoSize = True
        Me.lblVersion.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVersion.Location = New System.Drawing.Point(227, 15)
        Me.lblVersion.Name = "lblVersion"
        Me.lblVersion.Size = New System.Drawing.Size(185, 13)
        Me.lblVersion.TabIndex = 4
        Me.lblVersion.Text = "Version %%VERSIONSNUMMER%%"
        '
        'gbSMSPartner
        '
        Me.gbSMSPartner.Controls.Add(Me.lblPartnerMail)
        Me.gbSMSPartner.Controls.Add(Me.lblPartnerWebadr)
        Me.gbSMSPartner.Controls.Add(Me.lblPartnerName)
        Me.gbSMSPartner.Location = New System.Drawing.Point(227, 253)
        Me.gbSMSPartner.Name = "gbSMSPartner"
        Me.gbSMSPartner.Size = New System.Drawing.Size(264, 73)
        Me.gbSMSPartner.TabIndex = 3
        Me.gbSMSPartner.TabStop = False
        Me.gbSMSPartner.Text = "Ihr Partner:"
        '
        'lblPartnerMail
        '
        Me.lblPartnerMail.AutoSize = True
        Me.lblPartnerMail.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblPartnerMail.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPartnerMail.Location = New System.Drawing.Point(7, 46)
        Me.lblPartnerMail.Name = "lblPartnerMail"
        Me.lblPartnerMail.Size = New System.Drawing.Size(111, 13)
        Me.lblPartnerMail.TabIndex = 2
        Me.lblPartnerMail.Text = "info@vendor.example"
        '
        'lblPartnerWebadr
        '
        Me.lblPartnerWebadr.AutoSize = True
        Me.lblPartnerWebadr.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblPartnerWebadr.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPartnerWebadr.Location = New System.Drawing.Point(7, 33)
        Me.lblPartnerWebadr.Name = "lblPartnerWebadr"
        Me.lblPartnerWebadr.Size = New System.Drawing.Size(93, 13)
        Me.lblPartnerWebadr.TabIndex = 1
        Me.lblPartnerWebadr.Text = "www.vendor.example"
        '
        'lblPartnerName
        '
        Me.lblPartnerName.AutoSize = True
        Me.lblPartnerName.Location = New System.Drawing.Point(7, 20)
        Me.lblPartnerName.Name = "lblPartnerName"
        Me.lblPartnerName.Size = New System.Drawing.Size(152, 13)
        Me.lblPartnerName.TabIndex = 0
        Me.lblPartnerName.Text = "Example Company"
        '
        'txtUebertext
        '
        Me.txtUebertext.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtUebertext.Location = New System.Drawing.Point(227, 68)
        Me.txtUebertext.Multiline = True
        Me.txtUebertext.Name = "txtUebertext"
        Me.txtUebertext.ReadOnly = True
        Me.txtUebertext.Size = New System.Drawing.Size(264, 179)
        Me.txtUebertext.TabIndex = 2
        Me.txtUebertext.Text = resources.GetString("txtUebertext.Text")
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(9, 71)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(157, 182)
        Me.Label7.TabIndex = 1
        Me.Label7.Text = resources.GetString("Label7.Text")
        '
        'PictureBox1
        '
        Me.PictureBox1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox1.Image = Global.torrelix.My.Resources.Resources.logoKomplettorg()
        Me.PictureBox1.Location = New System.Drawing.Point(8, 256)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(149, 70)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(77, 78)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(75, 13)
        Me.Label8.TabIndex = 5
        Me.Label8.Text = "Benutzername"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(77, 114)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(53, 13)
        Me.Label9.TabIndex = 6
        Me.Label9.Text = "Passwort"
        '
        'ErweitertForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(676, 407)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.btSchließen)
        Me.Controls.Add(Me.btSpeichern)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "ErweitertForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "SMS-Ware"
        Me.TabControl1.ResumeLayout(False)
        Me.Einstellungen.ResumeLayout(False)
        Me.Einstellungen.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.Textbausteine.ResumeLayout(False)
        Me.Textbausteine.PerformLayout()
        Me.cmsTextbausteine.ResumeLayout(False)
        Me.Protokolle.ResumeLayout(False)
        Me.Protokolle.PerformLayout()
        Me.Bestellen.ResumeLayout(False)
        Me.Bestellen.PerformLayout()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.Lizenzdaten.ResumeLayout(False)
        Me.Lizenzdaten.PerformLayout()
        Me.Ueber.ResumeLayout(False)
        Me.Ueber.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbSMSPartner.ResumeLayout(False)
        Me.gbSMSPartner.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btSpeichern As System.Windows.Forms.Button
    Friend WithEvents btSchließen As System.Windows.Forms.Button
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents Einstellungen As System.Windows.Forms.TabPage
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Textbausteine As System.Windows.Forms.TabPage
    Friend WithEvents Protokolle As System.Windows.Forms.TabPage
    Friend WithEvents Bestellen As System.Windows.Forms.TabPage
    Friend WithEvents Lizenzdaten As System.Windows.Forms.TabPage
    Friend WithEvents Ueber As System.Windows.Forms.TabPage
    Friend WithEvents txtAntwortMail As System.Windows.Forms.TextBox
    Friend WithEvents cbProxyManuell As System.Windows.Forms.CheckBox
    Friend WithEvents cbProxyDefault As System.Windows.Forms.CheckBox
    Friend WithEvents lvAbsender As System.Windows.Forms.ListView
    Friend WithEvents Absender As System.Windows.Forms.ColumnHeader
    Friend WithEvents Absendernummer As System.Windows.Forms.ColumnHeader
    Friend WithEvents cbAbsenderVerwenden As System.Windows.Forms.CheckBox
    Friend WithEvents txtProxyPasswort As System.Windows.Forms.TextBox
    Friend WithEvents txtProxyUser As System.Windows.Forms.TextBox
    Friend WithEvents txtProxyPort As System.Windows.Forms.TextBox
    Friend WithEvents txtProxyServer As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents cmbBestellPaket As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents btBestellen As System.Windows.Forms.Button
    Friend WithEvents txtBestellBemerkung As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents lblAuftragMail As System.Windows.Forms.Label
    Friend WithEvents lblAuftragName As System.Windows.Forms.Label
    Friend WithEvents lblAuftragWebadr As System.Windows.Forms.Label
    Friend WithEvents txtBestellEmail As System.Windows.Forms.TextBox
    Friend WithEvents txtBestellNName As System.Windows.Forms.TextBox
    Friend WithEvents txtBestellVName As System.Windows.Forms.TextBox
    Friend WithEvents txtBestellFirma As System.Windows.Forms.TextBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents btPWSpeichern As System.Windows.Forms.Button
    Friend WithEvents cbPWSpeichern As System.Windows.Forms.CheckBox
    Friend WithEvents txtPasswort As System.Windows.Forms.TextBox
    Friend WithEvents txtUsername As System.Windows.Forms.TextBox
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents llblShop As System.Windows.Forms.LinkLabel
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents lblZeichen As System.Windows.Forms.Label
    Friend WithEvents txtTextbausteine As System.Windows.Forms.TextBox
    Friend WithEvents btTBLoeschen As System.Windows.Forms.Button
    Friend WithEvents btTBSpeichern As System.Windows.Forms.Button
    Friend WithEvents btTBNeu As System.Windows.Forms.Button
    Friend WithEvents cmbTextbausteine As System.Windows.Forms.ComboBox
    Friend WithEvents cmsTextbausteine As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents VariableMitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripComboBox1 As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents EinfügenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents KopierenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AusschneidenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents lblVersion As System.Windows.Forms.Label
    Friend WithEvents gbSMSPartner As System.Windows.Forms.GroupBox
    Friend WithEvents lblPartnerMail As System.Windows.Forms.Label
    Friend WithEvents lblPartnerWebadr As System.Windows.Forms.Label
    Friend WithEvents lblPartnerName As System.Windows.Forms.Label
    Friend WithEvents txtUebertext As System.Windows.Forms.TextBox
    Friend WithEvents txtLog As System.Windows.Forms.TextBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
End Class
