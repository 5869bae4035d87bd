''' <summary>
''' Asks for the name of a new text template and creates it in the template file.
''' </summary>
Public Class NeuTextbaustein

    Private _xml As String
    Private _log As String
    Private _baustein As String = ""

    Public Sub New(ByVal xmlPfad As String, ByVal logPfad As String)
        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()
        _xml = xmlPfad
        _log = logPfad
    End Sub

    ''' <summary>Name of the template created, after DialogResult.OK.</summary>
    Public ReadOnly Property baustein() As String
        Get
            Return _baustein
        End Get
    End Property

    Private Sub NeuTextbaustein_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Icon = System.Drawing.Icon.FromHandle(My.Resources.Programmsymbol().GetHicon())
    End Sub

    Private Sub btSpeichern_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btSpeichern.Click
        Dim name As String = txtName.Text.Trim
        If name = String.Empty Then
            txtName.Focus()
            Exit Sub
        End If
        Dim tb As New Textbaustein(_xml, _log)
        If tb.Neu(name) Then
            _baustein = name
            Me.DialogResult = DialogResult.OK
            Me.Close()
        End If
    End Sub

End Class
