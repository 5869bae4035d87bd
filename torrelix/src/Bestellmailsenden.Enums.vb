Partial Public Class Bestellmailsenden

    ''' <summary>Which order mail is sent.</summary>
    Public Enum MailKind
        BSC
        Kunde
        Partner
    End Enum

    ''' <summary>Which part of a mail a template file holds.</summary>
    Public Enum TemplatePart
        Betreff
        Text
        HTML
    End Enum

    ''' <summary>The member names are the names of the downloaded files (Name.txt).</summary>
    Public Enum TemplateFile
        SmtpEinstellungen
        BscHTML
        BscText
        BscBetreff
        KundenHTML
        KundenText
        KundenBetreff
        PartnerHTML
        PartnerText
        PartnerBetreff
    End Enum

    ''' <summary>The member names, between percent signs, are the templates' placeholders.</summary>
    Public Enum PlaceholderKind
        Datum
        Kontonummer
        Firma
        Kunden_Email
        Menge
        Nachname
        Partner_Firma
        Partner_EMail
        Partner_WWWW
        Vorname
        Bem_Kunde
    End Enum

End Class
