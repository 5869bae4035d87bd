' Stand-in for the SMS service's client library (namespace TorreLix.Send2), which can't be had here.
' It keeps the service's state in the folder "smsdienst" beside the running program:
'   konten.txt           one account a line: user;password;credit
'   ausgang.txt          one line per sent SMS: time, sender, recipient, send time, text (tab-separated)
'   registrierungen.txt  one line per registration
Namespace TorreLix.Send2
    Friend Module Dienst

        Friend Const FehlerLogin As Integer = 101
        Friend Const FehlerKeinGuthaben As Integer = 102
        Friend Const FehlerKeineEMail As Integer = 103

        Friend ReadOnly Sperre As New Object

        Friend Function Datei(ByVal Name As String) As String
            Dim ordner As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "smsdienst")
            Directory.CreateDirectory(ordner)
            Return Path.Combine(ordner, Name)
        End Function

        Friend Function KontenDatei() As String
            Return Datei("konten.txt")
        End Function

        ''' <summary>Line index of the account with this user and password, or -1.</summary>
        Friend Function KontoZeile(ByVal Zeilen As String(), ByVal User As String, ByVal Passwort As String) As Integer
            For i As Integer = 0 To Zeilen.Length - 1
                Dim teile As String() = Zeilen(i).Split(";"c)
                If teile.Length >= 3 AndAlso teile(0).Trim = User AndAlso teile(1).Trim = Passwort Then Return i
            Next
            Return -1
        End Function

        Friend Function Konten() As String()
            If Not File.Exists(KontenDatei) Then Return New String() {}
            Return File.ReadAllLines(KontenDatei)
        End Function

        Friend Function Guthaben(ByVal Zeile As String) As Integer
            Dim wert As Integer
            Integer.TryParse(Zeile.Split(";"c)(2).Trim, wert)
            Return wert
        End Function

        Friend Function Einzeilig(ByVal Text As String) As String
            Return (Text & "").Replace(vbCrLf, " ").Replace(vbCr, " ").Replace(vbLf, " ").Replace(vbTab, " ")
        End Function

    End Module
End Namespace
