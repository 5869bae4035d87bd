<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EmpfaengerErstellen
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(EmpfaengerErstellen))
        Me.txtFirma = New System.Windows.Forms.TextBox()
        Me.txtAnrede = New System.Windows.Forms.TextBox()
        Me.txtMobilnummer = New System.Windows.Forms.TextBox()
        Me.txtVorname = New System.Windows.Forms.TextBox()
        Me.txtNachname = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.btSpeichern = New System.Windows.Forms.Button()
        Me.btAbbrechen = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'txtFirma
        '
        Me.txtFirma.Location = New System.Drawing.Point(127, 64)
        Me.txtFirma.Name = "txtFirma"
        Me.txtFirma.Size = New System.Drawing.Size(228, 20)
        Me.txtFirma.TabIndex = 0
        '
        'txtAnrede
        '
        Me.txtAnrede.Location = New System.Drawing.Point(127, 105)
        Me.txtAnrede.Name = "txtAnrede"
        Me.txtAnrede.Size = New System.Drawing.Size(228, 20)
        Me.txtAnrede.TabIndex = 1
        '
        'txtMobilnummer
        '
        Me.txtMobilnummer.Location = New System.Drawing.Point(127, 222)
        Me.txtMobilnummer.Name = "txtMobilnummer"
        Me.txtMobilnummer.Size = New System.Drawing.Size(228, 20)
        Me.txtMobilnummer.TabIndex = 4
        '
        'txtVorname
        '
        Me.txtVorname.Location = New System.Drawing.Point(127, 144)
        Me.txtVorname.Name = "txtVorname"
        Me.txtVorname.Size = New System.Drawing.Size(228, 20)
        Me.txtVorname.TabIndex = 2
        '
        'txtNachname
        '
        Me.txtNachname.Location = New System.Drawing.Point(127, 183)
        Me.txtNachname.Name = "txtNachname"
        Me.txtNachname.Size = New System.Drawing.Size(228, 20)
        Me.txtNachname.TabIndex = 3
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(23, 67)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(42, 15)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "Firma:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(23, 106)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(49, 15)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "Anrede:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(23, 145)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(60, 15)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "Vorname:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(23, 184)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(71, 15)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "Nachname:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(23, 223)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(88, 15)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "Mobilnummer:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Verdana", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(23, 23)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(201, 17)
        Me.Label6.TabIndex = 10
        Me.Label6.Text = "Bitte tragen Sie Ihre Daten ein."
        '
        'btSpeichern
        '
        Me.btSpeichern.Enabled = False
        Me.btSpeichern.Location = New System.Drawing.Point(26, 261)
        Me.btSpeichern.Name = "btSpeichern"
        Me.btSpeichern.Size = New System.Drawing.Size(152, 23)
        Me.btSpeichern.TabIndex = 5
        Me.btSpeichern.Text = "Speichern"
        Me.btSpeichern.UseVisualStyleBackColor = True
        '
        'btAbbrechen
        '
        Me.btAbbrechen.Location = New System.Drawing.Point(203, 261)
        Me.btAbbrechen.Name = "btAbbrechen"
        Me.btAbbrechen.Size = New System.Drawing.Size(152, 23)
        Me.btAbbrechen.TabIndex = 6
        Me.btAbbrechen.Text = "Abbrechen"
        Me.btAbbrechen.UseVisualStyleBackColor = True
        '
        'EmpfaengerErstellen
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(388, 311)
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
        Me.Name = "EmpfaengerErstellen"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Empfänger erstellen"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtFirma As System.Windows.Forms.TextBox
    Friend WithEvents txtAnrede As System.Windows.Forms.TextBox
    Friend WithEvents txtMobilnummer As System.Windows.Forms.TextBox
    Friend WithEvents txtVorname As System.Windows.Forms.TextBox
    Friend WithEvents txtNachname As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents btSpeichern As System.Windows.Forms.Button
    Friend WithEvents btAbbrechen As System.Windows.Forms.Button
End Class
