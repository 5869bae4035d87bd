''' <summary>
''' Edits one of three stored sender phone numbers. The constructor records which slot to use and
''' opens the settings. Loading the form fills the text box from that slot. Saving writes the text
''' back to the same slot and closes the form. A slot number other than 1 to 3 leaves the box empty
''' and saves nothing.
''' </summary>
Public Class Absender
    Private gID As Integer
    Private ini As IniSettings
    Public Sub New(ByVal Absender As Integer, ByVal iniSystem As String, ByVal Logpfad As String)
        ' Dieser Aufruf ist für den Windows Form-Designer erforderlich.
        InitializeComponent()
        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
        gID = Absender
        ini = New IniSettings(iniSystem, Logpfad)
    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' For example, a slot number of 2 gives "Absender Rufnummer 2 eingeben:".
        lblAbsender.Text = "Absender Rufnummer " & gID & " eingeben:"
        Me.Icon = System.Drawing.Icon.FromHandle(My.Resources.Programmsymbol().GetHicon())

        Select Case gID
            Case 1
                txtAbsender.Text = ini.Absender1
            Case 2
                txtAbsender.Text = ini.Absender2
            Case 3
                txtAbsender.Text = ini.Absender3
        End Select
    End Sub

    Private Sub btSpeichern_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btSpeichern.Click
        Select Case gID
            Case 1
                ini.Absender1 = txtAbsender.Text
            Case 2
                ini.Absender2 = txtAbsender.Text
            Case 3
                ini.Absender3 = txtAbsender.Text
        End Select
        ' The form closes even when no case matched.
        Me.Close()
    End Sub

End Class
