' Stand-in for the SMS service's client library: records a registration in registrierungen.txt (see Dienst.vb).
Namespace TorreLix.Send2
    Public Class Registrierung

        Public Enum EnumRegisterArt
            NEW_SwProTestOhneAbbuchung
        End Enum

        Public Registerart As EnumRegisterArt
        Public Firma, Vorname, Nachname, Strasse, PLZ, Ort, Land, Telefon, KundenEMailadresse, Gutscheincode, Computername, Username As String
        Public ProxyTyp As Sms.ProxyTyp
        Public ProxyServer, ProxyUsername, ProxyPasswort As String
        Public ProxyPort As Integer

        ''' <summary>"5642" and a text, split by Chr(0); without an e-mail address an error code instead.</summary>
        Public Function RegistrierungNew() As String
            If String.IsNullOrWhiteSpace(KundenEMailadresse) Then
                Return FehlerKeineEMail & Chr(0) & "Keine E-Mail-Adresse"
            End If
            SyncLock Sperre
                File.AppendAllText(Datei("registrierungen.txt"), String.Join(vbTab, {DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss"), Registerart.ToString, Firma, Vorname, Nachname, Strasse, PLZ, Ort, Land, Telefon, KundenEMailadresse, Gutscheincode, Computername, Username, ProxyTyp.ToString, ProxyServer, ProxyPort.ToString, ProxyUsername}.Select(Function(t) Einzeilig(t))) & Environment.NewLine)
            End SyncLock
            Return "5642" & Chr(0) & "Registrierung gespeichert"
        End Function

    End Class
End Namespace
