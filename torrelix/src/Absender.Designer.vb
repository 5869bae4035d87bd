<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Absender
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Absender))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblAbsender = New System.Windows.Forms.Label()
        Me.txtAbsender = New System.Windows.Forms.TextBox()
        Me.btSpeichern = New System.Windows.Forms.Button()
        Me.btAbbrechen = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(253, 26)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Geben Sie Ihre Bezeichnung und Ihre Absender Rufnummer an:"
        '
        'lblAbsender
        '
        Me.lblAbsender.AutoSize = True
        Me.lblAbsender.Location = New System.Drawing.Point(15, 61)
        Me.lblAbsender.Name = "lblAbsender"
        Me.lblAbsender.Size = New System.Drawing.Size(97, 13)
        Me.lblAbsender.TabIndex = 1
        Me.lblAbsender.Text = "Absender Rufnummer"
        '
        'txtAbsender
        '
        Me.txtAbsender.Location = New System.Drawing.Point(118, 58)
        Me.txtAbsender.Name = "txtAbsender"
        Me.txtAbsender.Size = New System.Drawing.Size(193, 20)
        Me.txtAbsender.TabIndex = 2
        '
        'btSpeichern
        '
        Me.btSpeichern.Location = New System.Drawing.Point(69, 90)
        Me.btSpeichern.Name = "btSpeichern"
        Me.btSpeichern.Size = New System.Drawing.Size(94, 23)
        Me.btSpeichern.TabIndex = 3
        Me.btSpeichern.Text = "Speichern"
        Me.btSpeichern.UseVisualStyleBackColor = True
        '
        'btAbbrechen
        '
        Me.btAbbrechen.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btAbbrechen.Location = New System.Drawing.Point(190, 90)
        Me.btAbbrechen.Name = "btAbbrechen"
        Me.btAbbrechen.Size = New System.Drawing.Size(94, 23)
        Me.btAbbrechen.TabIndex = 4
        Me.btAbbrechen.Text = "Abbrechen"
        Me.btAbbrechen.UseVisualStyleBackColor = True
        '
        'Absender
        '
        Me.AcceptButton = Me.btSpeichern
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btAbbrechen
        Me.ClientSize = New System.Drawing.Size(357, 125)
        Me.Controls.Add(Me.btAbbrechen)
        Me.Controls.Add(Me.btSpeichern)
        Me.Controls.Add(Me.txtAbsender)
        Me.Controls.Add(Me.lblAbsender)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Absender"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Absender"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblAbsender As System.Windows.Forms.Label
    Friend WithEvents txtAbsender As System.Windows.Forms.TextBox
    Friend WithEvents btSpeichern As System.Windows.Forms.Button
    Friend WithEvents btAbbrechen As System.Windows.Forms.Button
End Class
