<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ListeWaehlen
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ListeWaehlen))
        Me.cmbListen = New System.Windows.Forms.ComboBox()
        Me.btAuswaehlen = New System.Windows.Forms.Button()
        Me.btAbbrechen = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'cmbListen
        '
        Me.cmbListen.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbListen.FormattingEnabled = True
        Me.cmbListen.Location = New System.Drawing.Point(12, 12)
        Me.cmbListen.Name = "cmbListen"
        Me.cmbListen.Size = New System.Drawing.Size(262, 21)
        Me.cmbListen.TabIndex = 0
        '
        'btAuswaehlen
        '
        Me.btAuswaehlen.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btAuswaehlen.Location = New System.Drawing.Point(12, 51)
        Me.btAuswaehlen.Name = "btAuswaehlen"
        Me.btAuswaehlen.Size = New System.Drawing.Size(128, 23)
        Me.btAuswaehlen.TabIndex = 1
        Me.btAuswaehlen.Text = "Auswählen"
        Me.btAuswaehlen.UseVisualStyleBackColor = True
        '
        'btAbbrechen
        '
        Me.btAbbrechen.Location = New System.Drawing.Point(146, 51)
        Me.btAbbrechen.Name = "btAbbrechen"
        Me.btAbbrechen.Size = New System.Drawing.Size(128, 23)
        Me.btAbbrechen.TabIndex = 2
        Me.btAbbrechen.Text = "Abbrechen"
        Me.btAbbrechen.UseVisualStyleBackColor = True
        '
        'ListeWaehlen
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.CancelButton = Me.btAbbrechen
        Me.ClientSize = New System.Drawing.Size(288, 84)
        Me.Controls.Add(Me.btAbbrechen)
        Me.Controls.Add(Me.btAuswaehlen)
        Me.Controls.Add(Me.cmbListen)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "ListeWaehlen"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "SMS!Ware - Liste wählen"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmbListen As System.Windows.Forms.ComboBox
    Friend WithEvents btAuswaehlen As System.Windows.Forms.Button
    Friend WithEvents btAbbrechen As System.Windows.Forms.Button
End Class
