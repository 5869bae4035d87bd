<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EmpfaengerAendern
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(EmpfaengerAendern))
        Me.btAbbrechen = New System.Windows.Forms.Button()
        Me.btSpeichern = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtNachname = New System.Windows.Forms.TextBox()
        Me.txtVorname = New System.Windows.Forms.TextBox()
        Me.txtMobilnummer = New System.Windows.Forms.TextBox()
        Me.txtAnrede = New System.Windows.Forms.TextBox()
        Me.txtFirma = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'btAbbrechen
        '
        Me.btAbbrechen.Location = New System.Drawing.Point(203, 260)
        Me.btAbbrechen.Name = "btAbbrechen"
        Me.btAbbrechen.Size = New System.Drawing.Size(152, 23)
        Me.btAbbrechen.TabIndex = 7
        Me.btAbbrechen.Text = "Abbrechen"
        Me.btAbbrechen.UseVisualStyleBackColor = True
        '
        'btSpeichern
        '
        Me.btSpeichern.Enabled = False
        Me.btSpeichern.Location = New System.Drawing.Point(26, 260)
        Me.btSpeichern.Name = "btSpeichern"
        Me.btSpeichern.Size = New System.Drawing.Size(152, 23)
        Me.btSpeichern.TabIndex = 6
        Me.btSpeichern.Text = "Speichern"
        Me.btSpeichern.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(23, 22)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(142, 17)
        Me.Label6.TabIndex = 23
        Me.Label6.Text = "Empfänger ändern"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(23, 222)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(88, 15)
        Me.Label5.TabIndex = 22
        Me.Label5.Text = "Mobilfunknummer"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(23, 183)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(71, 15)
        Me.Label4.TabIndex = 21
        Me.Label4.Text = "Nachname:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(23, 144)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(60, 15)
        Me.Label3.TabIndex = 20
        Me.Label3.Text = "Vorname:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(23, 105)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(49, 15)
        Me.Label2.TabIndex = 19
        Me.Label2.Text = "Anrede"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(23, 66)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(42, 15)
        Me.Label1.TabIndex = 18
        Me.Label1.Text = "Firma:"
        '
        'txtNachname
        '
        Me.txtNachname.Location = New System.Drawing.Point(127, 182)
        Me.txtNachname.Name = "txtNachname"
        Me.txtNachname.Size = New System.Drawing.Size(228, 20)
        Me.txtNachname.TabIndex = 4
        '
        'txtVorname
        '
        Me.txtVorname.Location = New System.Drawing.Point(127, 143)
        Me.txtVorname.Name = "txtVorname"
        Me.txtVorname.Size = New System.Drawing.Size(228, 20)
        Me.txtVorname.TabIndex = 3
        '
        'txtMobilnummer
        '
        Me.txtMobilnummer.Location = New System.Drawing.Point(127, 221)
        Me.txtMobilnummer.Name = "txtMobilnummer"
        Me.txtMobilnummer.Size = New System.Drawing.Size(228, 20)
        Me.txtMobilnummer.TabIndex = 5
        '
        'txtAnrede
        '
        Me.txtAnrede.Location = New System.Drawing.Point(127, 104)
        Me.txtAnrede.Name = "txtAnrede"
        Me.txtAnrede.Size = New System.Drawing.Size(228, 20)
        Me.txtAnrede.TabIndex = 2
        '
        'txtFirma
        '
        Me.txtFirma.Location = New System.Drawing.Point(127, 63)
        Me.txtFirma.Name = "txtFirma"
        Me.txtFirma.Size = New System.Drawing.Size(228, 20)
        Me.txtFirma.TabIndex = 1
        '
        'EmpfaengerAendern
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(385, 304)
        Me.Controls.Add(Me.btAbbrechen)
        Me.Controls.Add(Me.btSpeichern)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtNachname)
        Me.Controls.Add(Me.txtVorname)
        Me.Controls.Add(Me.txtMobilnummer)
        Me.Controls.Add(Me.txtAnrede)
        Me.Controls.Add(Me.txtFirma)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "EmpfaengerAendern"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Empfänger ändern"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btAbbrechen As System.Windows.Forms.Button
    Friend WithEvents btSpeichern As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtNachname As System.Windows.Forms.TextBox
    Friend WithEvents txtVorname As System.Windows.Forms.TextBox
    Friend WithEvents txtMobilnummer As System.Windows.Forms.TextBox
    Friend WithEvents txtAnrede As System.Windows.Forms.TextBox
    Friend WithEvents txtFirma As System.Windows.Forms.TextBox
End Class
