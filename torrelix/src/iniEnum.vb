''' <summary>
''' Groups the enumerations used as names and modes. IniPartner turns iniPartnerHeader and
''' iniPartnerKey members into INI section and key names with ToString, and eGetSetMode picks read
''' or write in IniWert. All are Integer-based and number from zero in declared order, so Spalten.Id
''' is 0 and Mobilnummer is 5.
''' </summary>
Public Class iniEnum

    Public Enum Header As Integer
        Proxy
        System
        Absender
        SMTP
    End Enum

    Public Enum Spalten As Integer
        Id
        Firma
        Anrede
        Vorname
        Nachname
        Mobilnummer
    End Enum

    Public Enum SystemKey As Integer
        Kontostand
        User
        Password
        VerzeichnisPfad
        SavePassword
        ProxyServer
        ProxyPort
        ProxyUser
        ProxyPw
        ProxyIndividuel
        ProxyDefault
        Absender1
        Absender2
        Absender3
        KdMailAdr
        AbsenderAktiv
        AusgewaehlterAbsender
        SmtpServer
        SmtpUser
        SmtpPasswort
        SmtpAbsender
    End Enum

    Public Enum Tabellen As Integer
        Adressen
    End Enum

    Public Enum eGetSetMode As Integer
        GetMode
        SetMode
    End Enum

    Public Enum iniPartnerHeader As Integer
        PARTNER
    End Enum

    Public Enum iniPartnerKey As Integer
        FIRMA
        MAIL
        www
        ORDERMAIL
    End Enum
End Class
