<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MainForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainForm))
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.tsslKonto = New System.Windows.Forms.ToolStripStatusLabel
        Me.tsslKontostand = New System.Windows.Forms.ToolStripStatusLabel
        Me.tsslStatus = New System.Windows.Forms.ToolStripStatusLabel
        Me.tsslVerbindung = New System.Windows.Forms.ToolStripStatusLabel
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.lblZeichen = New System.Windows.Forms.Label
        Me.txtNachricht = New System.Windows.Forms.TextBox
        Me.cmsNachricht = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.VariableMitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.tscbVariablen = New System.Windows.Forms.ToolStripComboBox
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.tscbTextbausteine = New System.Windows.Forms.ToolStripComboBox
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.EinfügenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.KopierenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AusschneidenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtEmfaenger = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.pbReset = New System.Windows.Forms.PictureBox
        Me.pbErweitert = New System.Windows.Forms.PictureBox
        Me.btSenden = New System.Windows.Forms.Button
        Me.cmbAbsender = New System.Windows.Forms.ComboBox
        Me.cbAbsender = New System.Windows.Forms.CheckBox
        Me.dtpUhrzeit = New System.Windows.Forms.DateTimePicker
        Me.dtpDatum = New System.Windows.Forms.DateTimePicker
        Me.Label3 = New System.Windows.Forms.Label
        Me.pbPartner = New System.Windows.Forms.PictureBox
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.pbHelp = New System.Windows.Forms.PictureBox
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.NeuToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ÄndernToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ListenBearbeitenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ListenImportierenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.lblPartnerWebadr = New System.Windows.Forms.Label
        Me.lblPartnerMail = New System.Windows.Forms.Label
        Me.lblPartnerName = New System.Windows.Forms.Label
        Me.dgvEmpfaenger = New System.Windows.Forms.DataGridView
        Me.cmsEmpfänger = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.EmpfängerKopierenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.EmpfängerHinzufügenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.EmpfängerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.EmpfängerDuplizierenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.AlleAuswählenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.AusgewählteEmpfängerInAndereEmpfängerlisteKopierenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AusgewählteEmpfängerInAndereEmpfängerlisteVerschiebenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.cmbEmpfaengerListen = New System.Windows.Forms.ComboBox
        Me.lblEmpfaengercmb = New System.Windows.Forms.Label
        Me.RecipientBindings = New System.Windows.Forms.BindingSource(Me.components)
        Me.ToolTips = New System.Windows.Forms.ToolTip(Me.components)
        Me.StatusStrip1.SuspendLayout()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.cmsNachricht.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.pbReset, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbErweitert, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbPartner, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        CType(Me.pbHelp, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MenuStrip1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.dgvEmpfaenger, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cmsEmpfänger.SuspendLayout()
        CType(Me.RecipientBindings, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsslKonto, Me.tsslKontostand, Me.tsslStatus, Me.tsslVerbindung})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 438)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(841, 22)
        Me.StatusStrip1.TabIndex = 0
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'tsslKonto
        '
        Me.tsslKonto.Name = "tsslKonto"
        Me.tsslKonto.Size = New System.Drawing.Size(71, 17)
        Me.tsslKonto.Text = "SMS-Konto:"
        '
        'tsslKontostand
        '
        Me.tsslKontostand.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.tsslKontostand.Name = "tsslKontostand"
        Me.tsslKontostand.Size = New System.Drawing.Size(14, 17)
        Me.tsslKontostand.Text = "0"
        '
        'tsslStatus
        '
        Me.tsslStatus.Name = "tsslStatus"
        Me.tsslStatus.Size = New System.Drawing.Size(0, 17)
        '
        'tsslVerbindung
        '
        Me.tsslVerbindung.Name = "tsslVerbindung"
        Me.tsslVerbindung.Size = New System.Drawing.Size(0, 17)
        '
        'SplitContainer1
        '
        Me.SplitContainer1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.IsSplitterFixed = True
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.GroupBox1)
        Me.SplitContainer1.Panel1.Controls.Add(Me.GroupBox2)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.pbPartner)
        Me.SplitContainer1.Panel2.Controls.Add(Me.GroupBox4)
        Me.SplitContainer1.Panel2.Controls.Add(Me.GroupBox3)
        Me.SplitContainer1.Panel2.Controls.Add(Me.dgvEmpfaenger)
        Me.SplitContainer1.Panel2.Controls.Add(Me.cmbEmpfaengerListen)
        Me.SplitContainer1.Panel2.Controls.Add(Me.lblEmpfaengercmb)
        Me.SplitContainer1.Size = New System.Drawing.Size(841, 438)
        Me.SplitContainer1.SplitterDistance = 344
        Me.SplitContainer1.TabIndex = 1
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.lblZeichen)
        Me.GroupBox1.Controls.Add(Me.txtNachricht)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.txtEmfaenger)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(10, 10)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(322, 234)
        Me.GroupBox1.TabIndex = 3
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "SMS"
        '
        'lblZeichen
        '
        Me.lblZeichen.AutoSize = True
        Me.lblZeichen.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblZeichen.Location = New System.Drawing.Point(12, 214)
        Me.lblZeichen.Name = "lblZeichen"
        Me.lblZeichen.Size = New System.Drawing.Size(111, 13)
        Me.lblZeichen.TabIndex = 4
        Me.lblZeichen.Text = "Nachrichtenzeichen:"
        '
        'txtNachricht
        '
        Me.txtNachricht.ContextMenuStrip = Me.cmsNachricht
        Me.txtNachricht.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNachricht.Location = New System.Drawing.Point(15, 76)
        Me.txtNachricht.Multiline = True
        Me.txtNachricht.Name = "txtNachricht"
        Me.txtNachricht.Size = New System.Drawing.Size(291, 135)
        Me.txtNachricht.TabIndex = 3
        '
        'cmsNachricht
        '
        Me.cmsNachricht.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.VariableMitToolStripMenuItem, Me.tscbVariablen, Me.ToolStripSeparator1, Me.tscbTextbausteine, Me.ToolStripSeparator2, Me.EinfügenToolStripMenuItem, Me.KopierenToolStripMenuItem, Me.AusschneidenToolStripMenuItem})
        Me.cmsNachricht.Name = "cmsNachricht"
        Me.cmsNachricht.Size = New System.Drawing.Size(248, 158)
        '
        'VariableMitToolStripMenuItem
        '
        Me.VariableMitToolStripMenuItem.Name = "VariableMitToolStripMenuItem"
        Me.VariableMitToolStripMenuItem.Size = New System.Drawing.Size(247, 22)
        Me.VariableMitToolStripMenuItem.Text = "Platzhalter mit Strg + Enter einfügen"
        '
        'tscbVariablen
        '
        Me.tscbVariablen.BackColor = System.Drawing.SystemColors.Window
        Me.tscbVariablen.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.tscbVariablen.Items.AddRange(New Object() {"%ANREDE%", "%NACHNAME%", "%VORNAME%", "%FIRMA%", "%HEUTE%"})
        Me.tscbVariablen.Name = "tscbVariablen"
        Me.tscbVariablen.Size = New System.Drawing.Size(187, 23)
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(244, 6)
        '
        'tscbTextbausteine
        '
        Me.tscbTextbausteine.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.tscbTextbausteine.Name = "tscbTextbausteine"
        Me.tscbTextbausteine.Size = New System.Drawing.Size(187, 23)
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(244, 6)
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
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(12, 60)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(53, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Nachricht:"
        '
        'txtEmfaenger
        '
        Me.txtEmfaenger.Location = New System.Drawing.Point(15, 33)
        Me.txtEmfaenger.Name = "txtEmfaenger"
        Me.txtEmfaenger.Size = New System.Drawing.Size(291, 21)
        Me.txtEmfaenger.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(12, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(58, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Empfänger"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.pbReset)
        Me.GroupBox2.Controls.Add(Me.pbErweitert)
        Me.GroupBox2.Controls.Add(Me.btSenden)
        Me.GroupBox2.Controls.Add(Me.cmbAbsender)
        Me.GroupBox2.Controls.Add(Me.cbAbsender)
        Me.GroupBox2.Controls.Add(Me.dtpUhrzeit)
        Me.GroupBox2.Controls.Add(Me.dtpDatum)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(10, 250)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(322, 181)
        Me.GroupBox2.TabIndex = 2
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Optionen"
        '
        'pbReset
        '
        Me.pbReset.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pbReset.Image = Global.torrelix.My.Resources.Resources.neu()
        Me.pbReset.Location = New System.Drawing.Point(29, 135)
        Me.pbReset.Name = "pbReset"
        Me.pbReset.Size = New System.Drawing.Size(36, 36)
        Me.pbReset.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pbReset.TabIndex = 8
        Me.pbReset.TabStop = False
        Me.ToolTips.SetToolTip(Me.pbReset, "Reset")
        '
        'pbErweitert
        '
        Me.pbErweitert.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pbErweitert.Image = Global.torrelix.My.Resources.Resources.logoKomplettorgprint()
        Me.pbErweitert.Location = New System.Drawing.Point(87, 134)
        Me.pbErweitert.Name = "pbErweitert"
        Me.pbErweitert.Size = New System.Drawing.Size(36, 36)
        Me.pbErweitert.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pbErweitert.TabIndex = 7
        Me.pbErweitert.TabStop = False
        Me.ToolTips.SetToolTip(Me.pbErweitert, "Einstellungen")
        '
        'btSenden
        '
        Me.btSenden.Location = New System.Drawing.Point(150, 134)
        Me.btSenden.Name = "btSenden"
        Me.btSenden.Size = New System.Drawing.Size(156, 36)
        Me.btSenden.TabIndex = 5
        Me.btSenden.Text = "Senden"
        Me.btSenden.UseVisualStyleBackColor = True
        '
        'cmbAbsender
        '
        Me.cmbAbsender.Enabled = False
        Me.cmbAbsender.FormattingEnabled = True
        Me.cmbAbsender.Items.AddRange(New Object() {"Anonymous"})
        Me.cmbAbsender.Location = New System.Drawing.Point(15, 96)
        Me.cmbAbsender.Name = "cmbAbsender"
        Me.cmbAbsender.Size = New System.Drawing.Size(291, 23)
        Me.cmbAbsender.TabIndex = 4
        '
        'cbAbsender
        '
        Me.cbAbsender.AutoSize = True
        Me.cbAbsender.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbAbsender.Location = New System.Drawing.Point(15, 73)
        Me.cbAbsender.Name = "cbAbsender"
        Me.cbAbsender.Size = New System.Drawing.Size(194, 17)
        Me.cbAbsender.TabIndex = 3
        Me.cbAbsender.Text = "manuelle Absenderangabe verwenden"
        Me.cbAbsender.UseVisualStyleBackColor = True
        '
        'dtpUhrzeit
        '
        Me.dtpUhrzeit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpUhrzeit.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.dtpUhrzeit.Location = New System.Drawing.Point(122, 41)
        Me.dtpUhrzeit.Name = "dtpUhrzeit"
        Me.dtpUhrzeit.ShowUpDown = True
        Me.dtpUhrzeit.Size = New System.Drawing.Size(78, 20)
        Me.dtpUhrzeit.TabIndex = 2
        '
        'dtpDatum
        '
        Me.dtpDatum.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpDatum.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpDatum.Location = New System.Drawing.Point(15, 41)
        Me.dtpDatum.Name = "dtpDatum"
        Me.dtpDatum.Size = New System.Drawing.Size(78, 20)
        Me.dtpDatum.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(12, 25)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(188, 13)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Senden (JJJJ-MM-DD hh:mm:ss)"
        '
        'pbPartner
        '
        Me.pbPartner.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pbPartner.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pbPartner.Location = New System.Drawing.Point(296, 57)
        Me.pbPartner.Name = "pbPartner"
        Me.pbPartner.Size = New System.Drawing.Size(183, 50)
        Me.pbPartner.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pbPartner.TabIndex = 6
        Me.pbPartner.TabStop = False
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.pbHelp)
        Me.GroupBox4.Controls.Add(Me.MenuStrip1)
        Me.GroupBox4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox4.Location = New System.Drawing.Point(12, 10)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(467, 41)
        Me.GroupBox4.TabIndex = 5
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Empfänger"
        '
        'pbHelp
        '
        Me.pbHelp.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pbHelp.Image = Global.torrelix.My.Resources.Resources.neuplus()
        Me.pbHelp.Location = New System.Drawing.Point(442, 15)
        Me.pbHelp.Name = "pbHelp"
        Me.pbHelp.Size = New System.Drawing.Size(19, 19)
        Me.pbHelp.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pbHelp.TabIndex = 7
        Me.pbHelp.TabStop = False
        Me.ToolTips.SetToolTip(Me.pbHelp, "Hilfe")
        '
        'MenuStrip1
        '
        Me.MenuStrip1.BackColor = System.Drawing.SystemColors.Control
        Me.MenuStrip1.Dock = System.Windows.Forms.DockStyle.None
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NeuToolStripMenuItem, Me.ÄndernToolStripMenuItem, Me.ListenBearbeitenToolStripMenuItem, Me.ListenImportierenToolStripMenuItem})
        Me.MenuStrip1.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.Flow
        Me.MenuStrip1.Location = New System.Drawing.Point(9, 15)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.MenuStrip1.Size = New System.Drawing.Size(329, 23)
        Me.MenuStrip1.TabIndex = 0
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'NeuToolStripMenuItem
        '
        Me.NeuToolStripMenuItem.Name = "NeuToolStripMenuItem"
        Me.NeuToolStripMenuItem.Size = New System.Drawing.Size(41, 19)
        Me.NeuToolStripMenuItem.Text = "Neu"
        '
        'ÄndernToolStripMenuItem
        '
        Me.ÄndernToolStripMenuItem.Name = "ÄndernToolStripMenuItem"
        Me.ÄndernToolStripMenuItem.Size = New System.Drawing.Size(58, 19)
        Me.ÄndernToolStripMenuItem.Text = "Ändern"
        '
        'ListenBearbeitenToolStripMenuItem
        '
        Me.ListenBearbeitenToolStripMenuItem.Name = "ListenBearbeitenToolStripMenuItem"
        Me.ListenBearbeitenToolStripMenuItem.Size = New System.Drawing.Size(109, 19)
        Me.ListenBearbeitenToolStripMenuItem.Text = "Listen bearbeiten"
        '
        'ListenImportierenToolStripMenuItem
        '
        Me.ListenImportierenToolStripMenuItem.Name = "ListenImportierenToolStripMenuItem"
        Me.ListenImportierenToolStripMenuItem.Size = New System.Drawing.Size(115, 19)
        Me.ListenImportierenToolStripMenuItem.Text = "Liste importieren"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.lblPartnerWebadr)
        Me.GroupBox3.Controls.Add(Me.lblPartnerMail)
        Me.GroupBox3.Controls.Add(Me.lblPartnerName)
        Me.GroupBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.Location = New System.Drawing.Point(12, 396)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(467, 35)
        Me.GroupBox3.TabIndex = 4
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Kontakt"
        '
        'lblPartnerWebadr
        '
        Me.lblPartnerWebadr.AutoSize = True
        Me.lblPartnerWebadr.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblPartnerWebadr.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPartnerWebadr.Location = New System.Drawing.Point(194, 16)
        Me.lblPartnerWebadr.Name = "lblPartnerWebadr"
        Me.lblPartnerWebadr.Size = New System.Drawing.Size(93, 13)
        Me.lblPartnerWebadr.TabIndex = 2
        Me.lblPartnerWebadr.Text = "www.kurznachrichten.example"
        '
        'lblPartnerMail
        '
        Me.lblPartnerMail.AutoSize = True
        Me.lblPartnerMail.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblPartnerMail.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPartnerMail.Location = New System.Drawing.Point(331, 16)
        Me.lblPartnerMail.Name = "lblPartnerMail"
        Me.lblPartnerMail.Size = New System.Drawing.Size(114, 13)
        Me.lblPartnerMail.TabIndex = 1
        Me.lblPartnerMail.Text = "mail@dorremex-edv.example"
        '
        'lblPartnerName
        '
        Me.lblPartnerName.AutoSize = True
        Me.lblPartnerName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPartnerName.Location = New System.Drawing.Point(6, 16)
        Me.lblPartnerName.Name = "lblPartnerName"
        Me.lblPartnerName.Size = New System.Drawing.Size(152, 13)
        Me.lblPartnerName.TabIndex = 0
        Me.lblPartnerName.Text = "Dorremex EDV Services GbR "
        '
        'dgvEmpfaenger
        '
        Me.dgvEmpfaenger.AllowUserToAddRows = False
        Me.dgvEmpfaenger.AllowUserToDeleteRows = False
        Me.dgvEmpfaenger.AllowUserToResizeColumns = False
        Me.dgvEmpfaenger.AllowUserToResizeRows = False
        Me.dgvEmpfaenger.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvEmpfaenger.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvEmpfaenger.ContextMenuStrip = Me.cmsEmpfänger
        Me.dgvEmpfaenger.Location = New System.Drawing.Point(12, 113)
        Me.dgvEmpfaenger.Name = "dgvEmpfaenger"
        Me.dgvEmpfaenger.ReadOnly = True
        Me.dgvEmpfaenger.RowHeadersVisible = False
        Me.dgvEmpfaenger.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvEmpfaenger.Size = New System.Drawing.Size(467, 277)
        Me.dgvEmpfaenger.TabIndex = 3
        '
        'cmsEmpfänger
        '
        Me.cmsEmpfänger.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EmpfängerKopierenToolStripMenuItem, Me.EmpfängerHinzufügenToolStripMenuItem, Me.EmpfängerToolStripMenuItem, Me.EmpfängerDuplizierenToolStripMenuItem, Me.ToolStripSeparator3, Me.AlleAuswählenToolStripMenuItem, Me.ToolStripSeparator4, Me.AusgewählteEmpfängerInAndereEmpfängerlisteKopierenToolStripMenuItem, Me.AusgewählteEmpfängerInAndereEmpfängerlisteVerschiebenToolStripMenuItem})
        Me.cmsEmpfänger.Name = "cmsEmpfänger"
        Me.cmsEmpfänger.Size = New System.Drawing.Size(405, 170)
        '
        'EmpfängerKopierenToolStripMenuItem
        '
        Me.EmpfängerKopierenToolStripMenuItem.Name = "EmpfängerKopierenToolStripMenuItem"
        Me.EmpfängerKopierenToolStripMenuItem.Size = New System.Drawing.Size(404, 22)
        Me.EmpfängerKopierenToolStripMenuItem.Text = "Empfänger löschen"
        '
        'EmpfängerHinzufügenToolStripMenuItem
        '
        Me.EmpfängerHinzufügenToolStripMenuItem.Name = "EmpfängerHinzufügenToolStripMenuItem"
        Me.EmpfängerHinzufügenToolStripMenuItem.Size = New System.Drawing.Size(404, 22)
        Me.EmpfängerHinzufügenToolStripMenuItem.Text = "Empfänger hinzufügen"
        '
        'EmpfängerToolStripMenuItem
        '
        Me.EmpfängerToolStripMenuItem.Name = "EmpfängerToolStripMenuItem"
        Me.EmpfängerToolStripMenuItem.Size = New System.Drawing.Size(404, 22)
        Me.EmpfängerToolStripMenuItem.Text = "Empfänger duplizieren"
        '
        'EmpfängerDuplizierenToolStripMenuItem
        '
        Me.EmpfängerDuplizierenToolStripMenuItem.Name = "EmpfängerDuplizierenToolStripMenuItem"
        Me.EmpfängerDuplizierenToolStripMenuItem.Size = New System.Drawing.Size(404, 22)
        Me.EmpfängerDuplizierenToolStripMenuItem.Text = "Empfänger (mit Namen) kopieren als..."
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(401, 6)
        '
        'AlleAuswählenToolStripMenuItem
        '
        Me.AlleAuswählenToolStripMenuItem.Name = "AlleAuswählenToolStripMenuItem"
        Me.AlleAuswählenToolStripMenuItem.Size = New System.Drawing.Size(404, 22)
        Me.AlleAuswählenToolStripMenuItem.Text = "Alle Empfänger anzeigen/auswählen"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(401, 6)
        '
        'AusgewählteEmpfängerInAndereEmpfängerlisteKopierenToolStripMenuItem
        '
        Me.AusgewählteEmpfängerInAndereEmpfängerlisteKopierenToolStripMenuItem.Name = "AusgewählteEmpfängerInAndereEmpfängerlisteKopierenToolStripMenuItem"
        Me.AusgewählteEmpfängerInAndereEmpfängerlisteKopierenToolStripMenuItem.Size = New System.Drawing.Size(404, 22)
        Me.AusgewählteEmpfängerInAndereEmpfängerlisteKopierenToolStripMenuItem.Text = "Ausgewählte Empfänger in andere Empfängerliste kopieren"
        '
        'AusgewählteEmpfängerInAndereEmpfängerlisteVerschiebenToolStripMenuItem
        '
        Me.AusgewählteEmpfängerInAndereEmpfängerlisteVerschiebenToolStripMenuItem.Name = "AusgewählteEmpfängerInAndereEmpfängerlisteVerschiebenToolStripMenuItem"
        Me.AusgewählteEmpfängerInAndereEmpfängerlisteVerschiebenToolStripMenuItem.Size = New System.Drawing.Size(404, 22)
        Me.AusgewählteEmpfängerInAndereEmpfängerlisteVerschiebenToolStripMenuItem.Text = "Ausgewählte Empfänger in andere Empfängerliste verschieben"
        '
        'cmbEmpfaengerListen
        '
        Me.cmbEmpfaengerListen.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbEmpfaengerListen.FormattingEnabled = True
        Me.cmbEmpfaengerListen.Items.AddRange(New Object() {"Adressen"})
        Me.cmbEmpfaengerListen.Location = New System.Drawing.Point(12, 79)
        Me.cmbEmpfaengerListen.Name = "cmbEmpfaengerListen"
        Me.cmbEmpfaengerListen.Size = New System.Drawing.Size(210, 21)
        Me.cmbEmpfaengerListen.TabIndex = 2
        '
        'lblEmpfaengercmb
        '
        Me.lblEmpfaengercmb.AutoSize = True
        Me.lblEmpfaengercmb.Location = New System.Drawing.Point(9, 63)
        Me.lblEmpfaengercmb.Name = "lblEmpfaengercmb"
        Me.lblEmpfaengercmb.Size = New System.Drawing.Size(217, 13)
        Me.lblEmpfaengercmb.TabIndex = 1
        Me.lblEmpfaengercmb.Text = "bitte Empfänger ggf. mittels F5 neuladen"
        '
        'MainForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(841, 460)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximizeBox = False
        Me.Name = "MainForm"
        Me.Text = "sms ware"
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.Panel2.PerformLayout()
        Me.SplitContainer1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.cmsNachricht.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.pbReset, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbErweitert, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbPartner, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        CType(Me.pbHelp, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.dgvEmpfaenger, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cmsEmpfänger.ResumeLayout(False)
        CType(Me.RecipientBindings, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents RecipientBindings As System.Windows.Forms.BindingSource
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtNachricht As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtEmfaenger As System.Windows.Forms.TextBox
    Friend WithEvents dtpDatum As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents dtpUhrzeit As System.Windows.Forms.DateTimePicker
    Friend WithEvents cbAbsender As System.Windows.Forms.CheckBox
    Friend WithEvents btSenden As System.Windows.Forms.Button
    Friend WithEvents cmbAbsender As System.Windows.Forms.ComboBox
    Friend WithEvents lblEmpfaengercmb As System.Windows.Forms.Label
    Friend WithEvents cmbEmpfaengerListen As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents lblPartnerWebadr As System.Windows.Forms.Label
    Friend WithEvents lblPartnerMail As System.Windows.Forms.Label
    Friend WithEvents lblPartnerName As System.Windows.Forms.Label
    Friend WithEvents dgvEmpfaenger As System.Windows.Forms.DataGridView
    Friend WithEvents lblZeichen As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents NeuToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ÄndernToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ListenBearbeitenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ListenImportierenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmsNachricht As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents VariableMitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tscbVariablen As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents EinfügenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents KopierenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AusschneidenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmsEmpfänger As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents EmpfängerKopierenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EmpfängerHinzufügenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EmpfängerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EmpfängerDuplizierenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents AlleAuswählenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents AusgewählteEmpfängerInAndereEmpfängerlisteKopierenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AusgewählteEmpfängerInAndereEmpfängerlisteVerschiebenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tscbTextbausteine As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents tsslKonto As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tsslStatus As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tsslVerbindung As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tsslKontostand As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents pbPartner As System.Windows.Forms.PictureBox
    Friend WithEvents pbHelp As System.Windows.Forms.PictureBox
    Friend WithEvents pbErweitert As System.Windows.Forms.PictureBox
    Friend WithEvents pbReset As System.Windows.Forms.PictureBox
    Friend WithEvents ToolTips As System.Windows.Forms.ToolTip

End Class
