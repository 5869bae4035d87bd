<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ColumnAssignmentDialog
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
        Dim ListViewItem1 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("AP")
        Dim ListViewItem2 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("TorreLix 1")
        Dim ListViewItem3 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("TorreLix 2")
        Dim ListViewItem4 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("TorreLix 3")
        Dim ListViewItem5 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("TorreLix 4")
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ColumnAssignmentDialog))
        Me.AssignmentList = New System.Windows.Forms.ListView()
        Me.TorrelixColumn = New System.Windows.Forms.ColumnHeader()
        Me.AssignLabel = New System.Windows.Forms.Label()
        Me.OkButton = New System.Windows.Forms.Button()
        Me.btAbbrechen = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'AssignmentList
        '
        Me.AssignmentList.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.TorrelixColumn})
        Me.AssignmentList.Items.AddRange(New System.Windows.Forms.ListViewItem() {ListViewItem1, ListViewItem2, ListViewItem3, ListViewItem4, ListViewItem5})
        Me.AssignmentList.Location = New System.Drawing.Point(12, 49)
        Me.AssignmentList.Name = "lvZuordnung"
        Me.AssignmentList.Size = New System.Drawing.Size(268, 123)
        Me.AssignmentList.TabIndex = 0
        Me.AssignmentList.UseCompatibleStateImageBehavior = False
        Me.AssignmentList.View = System.Windows.Forms.View.Details
        '
        'TorrelixColumn
        '
        Me.TorrelixColumn.Text = "SMS-Ware Geräte"
        Me.TorrelixColumn.Width = 213
        '
        'AssignLabel
        '
        Me.AssignLabel.AutoSize = True
        Me.AssignLabel.Location = New System.Drawing.Point(9, 9)
        Me.AssignLabel.Name = "lblZuordnen"
        Me.AssignLabel.Size = New System.Drawing.Size(220, 26)
        Me.AssignLabel.TabIndex = 1
        Me.AssignLabel.Text = "Telefon weicht von den hinzugefügten AP's " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "ab! Neu z" & _
            "uordnen."
        '
        'OkButton
        '
        Me.OkButton.Enabled = False
        Me.OkButton.Location = New System.Drawing.Point(43, 194)
        Me.OkButton.Name = "btOK"
        Me.OkButton.Size = New System.Drawing.Size(75, 23)
        Me.OkButton.TabIndex = 2
        Me.OkButton.Text = "Zuordnen"
        Me.OkButton.UseVisualStyleBackColor = True
        '
        'btAbbrechen
        '
        Me.btAbbrechen.Location = New System.Drawing.Point(179, 194)
        Me.btAbbrechen.Name = "btAbbrechen"
        Me.btAbbrechen.Size = New System.Drawing.Size(75, 23)
        Me.btAbbrechen.TabIndex = 3
        Me.btAbbrechen.Text = "Abbrechen"
        Me.btAbbrechen.UseVisualStyleBackColor = True
        '
        'ColumnAssignmentDialog
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(295, 229)
        Me.Controls.Add(Me.btAbbrechen)
        Me.Controls.Add(Me.OkButton)
        Me.Controls.Add(Me.AssignLabel)
        Me.Controls.Add(Me.AssignmentList)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Zuordnung"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "SMS-Ware"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents AssignmentList As System.Windows.Forms.ListView
    Friend WithEvents TorrelixColumn As System.Windows.Forms.ColumnHeader
    Friend WithEvents AssignLabel As System.Windows.Forms.Label
    Friend WithEvents OkButton As System.Windows.Forms.Button
    Friend WithEvents btAbbrechen As System.Windows.Forms.Button
End Class
