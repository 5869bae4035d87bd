<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CsvImport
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CsvImport))
        Me.btAbbrechen = New System.Windows.Forms.Button()
        Me.btImportieren = New System.Windows.Forms.Button()
        Me.grpAdressen = New System.Windows.Forms.GroupBox()
        Me.lvImport = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.cmbSeparator = New System.Windows.Forms.ComboBox()
        Me.lblEmpfaengerliste = New System.Windows.Forms.Label()
        Me.chbHeaderzeile = New System.Windows.Forms.CheckBox()
        Me.lblImportfelder = New System.Windows.Forms.Label()
        Me.cmbEmpfaengerliste = New System.Windows.Forms.ComboBox()
        Me.btOeffnen = New System.Windows.Forms.Button()
        Me.txtPfad = New System.Windows.Forms.TextBox()
        Me.lblImportdatei = New System.Windows.Forms.Label()
        Me.ofdImport = New System.Windows.Forms.OpenFileDialog()
        Me.grpAdressen.SuspendLayout()
        Me.SuspendLayout()
        '
        'btAbbrechen
        '
        Me.btAbbrechen.Location = New System.Drawing.Point(331, 325)
        Me.btAbbrechen.Name = "btAbbrechen"
        Me.btAbbrechen.Size = New System.Drawing.Size(75, 23)
        Me.btAbbrechen.TabIndex = 3
        Me.btAbbrechen.Text = "Abbrechen"
        Me.btAbbrechen.UseVisualStyleBackColor = True
        '
        'btImportieren
        '
        Me.btImportieren.Enabled = False
        Me.btImportieren.Location = New System.Drawing.Point(21, 325)
        Me.btImportieren.Name = "btImportieren"
        Me.btImportieren.Size = New System.Drawing.Size(75, 23)
        Me.btImportieren.TabIndex = 2
        Me.btImportieren.Text = "Importieren"
        Me.btImportieren.UseVisualStyleBackColor = True
        '
        'grpAdressen
        '
        Me.grpAdressen.Controls.Add(Me.lvImport)
        Me.grpAdressen.Controls.Add(Me.cmbSeparator)
        Me.grpAdressen.Controls.Add(Me.lblEmpfaengerliste)
        Me.grpAdressen.Controls.Add(Me.chbHeaderzeile)
        Me.grpAdressen.Controls.Add(Me.lblImportfelder)
        Me.grpAdressen.Controls.Add(Me.cmbEmpfaengerliste)
        Me.grpAdressen.Controls.Add(Me.btOeffnen)
        Me.grpAdressen.Controls.Add(Me.txtPfad)
        Me.grpAdressen.Controls.Add(Me.lblImportdatei)
        Me.grpAdressen.Location = New System.Drawing.Point(12, 12)
        Me.grpAdressen.Name = "grpAdressen"
        Me.grpAdressen.Size = New System.Drawing.Size(426, 296)
        Me.grpAdressen.TabIndex = 1
        Me.grpAdressen.TabStop = False
        Me.grpAdressen.Text = "Adressen"
        '
        'lvImport
        '
        Me.lvImport.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2})
        Me.lvImport.Location = New System.Drawing.Point(9, 94)
        Me.lvImport.Name = "lvImport"
        Me.lvImport.Size = New System.Drawing.Size(385, 127)
        Me.lvImport.TabIndex = 10
        Me.lvImport.TabStop = False
        Me.lvImport.UseCompatibleStateImageBehavior = False
        Me.lvImport.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Spaltenüberschrift"
        Me.ColumnHeader1.Width = 191
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Zugriff"
        Me.ColumnHeader2.Width = 190
        '
        'cmbSeparator
        '
        Me.cmbSeparator.FormattingEnabled = True
        Me.cmbSeparator.Location = New System.Drawing.Point(201, 67)
        Me.cmbSeparator.Name = "cmbSeparator"
        Me.cmbSeparator.Size = New System.Drawing.Size(193, 21)
        Me.cmbSeparator.TabIndex = 4
        '
        'lblEmpfaengerliste
        '
        Me.lblEmpfaengerliste.AutoSize = True
        Me.lblEmpfaengerliste.Location = New System.Drawing.Point(6, 247)
        Me.lblEmpfaengerliste.Name = "lblEmpfaengerliste"
        Me.lblEmpfaengerliste.Size = New System.Drawing.Size(133, 13)
        Me.lblEmpfaengerliste.TabIndex = 7
        Me.lblEmpfaengerliste.Text = "Importieren in Empfängerliste"
        '
        'chbHeaderzeile
        '
        Me.chbHeaderzeile.AutoSize = True
        Me.chbHeaderzeile.Location = New System.Drawing.Point(9, 227)
        Me.chbHeaderzeile.Name = "chbHeaderzeile"
        Me.chbHeaderzeile.Size = New System.Drawing.Size(188, 17)
        Me.chbHeaderzeile.TabIndex = 5
        Me.chbHeaderzeile.Text = "Zeilenkopf ignorieren (Headerzeile)"
        Me.chbHeaderzeile.UseVisualStyleBackColor = True
        '
        'lblImportfelder
        '
        Me.lblImportfelder.AutoSize = True
        Me.lblImportfelder.Location = New System.Drawing.Point(6, 70)
        Me.lblImportfelder.Name = "lblImportfelder"
        Me.lblImportfelder.Size = New System.Drawing.Size(112, 13)
        Me.lblImportfelder.TabIndex = 5
        Me.lblImportfelder.Text = "Importeinzelfelder nach"
        '
        'cmbEmpfaengerliste
        '
        Me.cmbEmpfaengerliste.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbEmpfaengerliste.FormattingEnabled = True
        Me.cmbEmpfaengerliste.Location = New System.Drawing.Point(9, 263)
        Me.cmbEmpfaengerliste.Name = "cmbEmpfaengerliste"
        Me.cmbEmpfaengerliste.Size = New System.Drawing.Size(385, 21)
        Me.cmbEmpfaengerliste.TabIndex = 6
        '
        'btOeffnen
        '
        Me.btOeffnen.Location = New System.Drawing.Point(369, 39)
        Me.btOeffnen.Name = "btOeffnen"
        Me.btOeffnen.Size = New System.Drawing.Size(25, 21)
        Me.btOeffnen.TabIndex = 3
        Me.btOeffnen.Text = "..."
        Me.btOeffnen.UseVisualStyleBackColor = True
        '
        'txtPfad
        '
        Me.txtPfad.Location = New System.Drawing.Point(9, 40)
        Me.txtPfad.Name = "txtPfad"
        Me.txtPfad.Size = New System.Drawing.Size(354, 20)
        Me.txtPfad.TabIndex = 2
        Me.txtPfad.TabStop = False
        '
        'lblImportdatei
        '
        Me.lblImportdatei.AutoSize = True
        Me.lblImportdatei.Location = New System.Drawing.Point(6, 24)
        Me.lblImportdatei.Name = "lblImportdatei"
        Me.lblImportdatei.Size = New System.Drawing.Size(116, 13)
        Me.lblImportdatei.TabIndex = 1
        Me.lblImportdatei.Text = "Adressdatei importieren"
        '
        'ofdImport
        '
        Me.ofdImport.FileName = "ofdImport"
        '
        'CsvImport
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(454, 358)
        Me.Controls.Add(Me.btAbbrechen)
        Me.Controls.Add(Me.btImportieren)
        Me.Controls.Add(Me.grpAdressen)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "CsvImport"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Csv Import"
        Me.grpAdressen.ResumeLayout(False)
        Me.grpAdressen.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btAbbrechen As System.Windows.Forms.Button
    Friend WithEvents btImportieren As System.Windows.Forms.Button
    Friend WithEvents grpAdressen As System.Windows.Forms.GroupBox
    Friend WithEvents cmbSeparator As System.Windows.Forms.ComboBox
    Friend WithEvents lblEmpfaengerliste As System.Windows.Forms.Label
    Friend WithEvents chbHeaderzeile As System.Windows.Forms.CheckBox
    Friend WithEvents lblImportfelder As System.Windows.Forms.Label
    Friend WithEvents cmbEmpfaengerliste As System.Windows.Forms.ComboBox
    Friend WithEvents btOeffnen As System.Windows.Forms.Button
    Friend WithEvents txtPfad As System.Windows.Forms.TextBox
    Friend WithEvents lblImportdatei As System.Windows.Forms.Label
    Friend WithEvents ofdImport As System.Windows.Forms.OpenFileDialog
    Friend WithEvents lvImport As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
End Class
