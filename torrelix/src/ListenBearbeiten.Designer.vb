<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ListenBearbeiten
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ListenBearbeiten))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.btAnlegen = New System.Windows.Forms.Button()
        Me.txtListeErstellen = New System.Windows.Forms.TextBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.btLoeschen = New System.Windows.Forms.Button()
        Me.cmbListen = New System.Windows.Forms.ComboBox()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.btAnlegen)
        Me.GroupBox1.Controls.Add(Me.txtListeErstellen)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(331, 51)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Liste erstellen"
        '
        'btAnlegen
        '
        Me.btAnlegen.Location = New System.Drawing.Point(192, 17)
        Me.btAnlegen.Name = "btAnlegen"
        Me.btAnlegen.Size = New System.Drawing.Size(129, 23)
        Me.btAnlegen.TabIndex = 1
        Me.btAnlegen.Text = "Anlegen"
        Me.btAnlegen.UseVisualStyleBackColor = True
        '
        'txtListeErstellen
        '
        Me.txtListeErstellen.Location = New System.Drawing.Point(6, 19)
        Me.txtListeErstellen.Name = "txtListeErstellen"
        Me.txtListeErstellen.Size = New System.Drawing.Size(167, 20)
        Me.txtListeErstellen.TabIndex = 0
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.btLoeschen)
        Me.GroupBox2.Controls.Add(Me.cmbListen)
        Me.GroupBox2.Location = New System.Drawing.Point(13, 78)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(330, 51)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Liste löschen"
        '
        'btLoeschen
        '
        Me.btLoeschen.Location = New System.Drawing.Point(191, 17)
        Me.btLoeschen.Name = "btLoeschen"
        Me.btLoeschen.Size = New System.Drawing.Size(129, 23)
        Me.btLoeschen.TabIndex = 1
        Me.btLoeschen.Text = "Löschen"
        Me.btLoeschen.UseVisualStyleBackColor = True
        '
        'cmbListen
        '
        Me.cmbListen.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbListen.FormattingEnabled = True
        Me.cmbListen.Location = New System.Drawing.Point(6, 19)
        Me.cmbListen.Name = "cmbListen"
        Me.cmbListen.Size = New System.Drawing.Size(166, 21)
        Me.cmbListen.TabIndex = 0
        '
        'ListenBearbeiten
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(355, 148)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "ListenBearbeiten"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Contactlist - Manager"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents btAnlegen As System.Windows.Forms.Button
    Friend WithEvents txtListeErstellen As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents btLoeschen As System.Windows.Forms.Button
    Friend WithEvents cmbListen As System.Windows.Forms.ComboBox
End Class
