' Stand-in for the licence part of the SMS service's client library: it keeps what it is given and answers nothing.
Namespace TorreLix.Send2
    Public Class LizenzVerarbeitung

        Private ReadOnly _Pfad As String

        Public Sub New(ByVal Pfad As String)
            _Pfad = Pfad
        End Sub

        Public Property Username As String
        Public Property Passwort As String

    End Class
End Namespace
