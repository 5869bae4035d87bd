' Stand-in for the SMS service's client library: answers from the files in the "smsdienst" folder (see Dienst.vb).
Namespace TorreLix.Send2
    Public Class Sms

        Public Enum SmsTypeEnum
            GoldPlus
        End Enum

        Public Enum ProxyTyp
            StandardProxy
            IndividuellerProxy
            KeinProxy
        End Enum

        Public Property TorrelixProduct As Integer
        Public Property ResponseMailaddress As String

        ''' <summary>"0|credit" for a known account, "101|0" otherwise.</summary>
        Public Function GetAccountLimit(ByVal User As String, ByVal Passwort As String) As String
            SyncLock Sperre
                Dim zeilen As String() = Konten()
                Dim i As Integer = KontoZeile(zeilen, User, Passwort)
                If i < 0 Then Return FehlerLogin & "|0"
                Return "0|" & Guthaben(zeilen(i))
            End SyncLock
        End Function

        ''' <summary>
        ''' Writes the SMS to the outbox and takes one credit; a wrong login or no credit gives an
        ''' error code and writes nothing.
        ''' </summary>
        Public Function SendSingle(ByVal User As String, ByVal Passwort As String, ByVal Text As String, ByVal Empfaenger As String, ByVal Typ As SmsTypeEnum, ByVal Absender As String, ByVal Sendezeit As String) As String
            SyncLock Sperre
                Dim zeilen As String() = Konten()
                Dim i As Integer = KontoZeile(zeilen, User, Passwort)
                If i < 0 Then Return FehlerLogin & "|Login fehlgeschlagen"
                Dim kredit As Integer = Guthaben(zeilen(i))
                If kredit < 1 Then Return FehlerKeinGuthaben & "|Kein Guthaben"
                Dim teile As String() = zeilen(i).Split(";"c)
                teile(2) = (kredit - 1).ToString
                zeilen(i) = String.Join(";", teile)
                File.AppendAllText(Datei("ausgang.txt"), String.Join(vbTab, {DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss"), Einzeilig(Absender), Einzeilig(Empfaenger), Einzeilig(Sendezeit), Einzeilig(Text)}) & Environment.NewLine)
                File.WriteAllLines(KontenDatei, zeilen)
                Return "0|SMS an " & Empfaenger & " angenommen"
            End SyncLock
        End Function

        Public Function FehlerKlarTextzurueckgeben(ByVal Code As Integer) As String
            Select Case Code
                Case FehlerLogin
                    Return "Benutzername oder Passwort ist falsch"
                Case FehlerKeinGuthaben
                    Return "Das Guthaben reicht nicht aus"
                Case FehlerKeineEMail
                    Return "Es wurde keine E-Mail-Adresse angegeben"
                Case Else
                    Return "Allgemeiner Fehler beim SMS-Dienst"
            End Select
        End Function

    End Class
End Namespace
