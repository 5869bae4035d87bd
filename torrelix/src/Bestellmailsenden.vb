' Sends three kinds of order e-mail (internal, customer confirmation, partner notice), each built
' from a subject, HTML and text template in which %Name% placeholders are filled from the order
' properties. Callers set HttpDateiPfad and LokalerDateiPfad and call GetVorlagenDateien, which
' downloads the SMTP settings file and nine template files into the local folder. After setting
' the order fields, they read SendBscMail, SendKundenmail or SendPartnerMail. Each of these reads
' goes through SendBestellmail, which checks the local files, loads the SMTP settings, renders the
' parts through GetMailinhalt, DateiLesen and PlatzhalterErsetzen, and sends them with MailBee in
' SendMail. Failures go to the log folder given to the constructor, and some also show a message
' box.
Imports MailBee.SmtpMail
Imports tools.Logger
Imports System.IO
Imports System.Net
Imports System.Text
Imports tools.Utility
Partial Public Class Bestellmailsenden

#Region "Vars"

    'smtp
    Private SmtpServer, SmtpUser, SmtpAbsender, SmtpPasswort As String
    'Pfade
    Private LogPfad As String
    ''' <summary>
    ''' Base URL the templates are downloaded from; GetVorlagenDateien appends "/" when it is
    ''' missing, so a file name can be joined on directly.
    ''' </summary>
    Private _HttpDateiPfad As String
    ''' <summary>
    ''' Local folder prefix that every template path is concatenated onto, e.g. "C:\Vorlagen\" &amp;
    ''' "BscText" &amp; ".txt". Only GetVorlagenDateien adds a trailing "\", so the send path uses
    ''' this value exactly as it was set.
    ''' </summary>
    Private _LokaleDateiPfad As String
    'Inhalt
    Private _Datum, _BemerkungKunde, _Kontonummer, _Firma, _Kundenmail, _Vorname, _Nachname, _Menge, _PartnerFirma, _PartnerMail, _PartnerWWWW As String
    ''' <summary>
    ''' File paths attached only to the internal order mail; SendMail skips the loop when this is
    ''' Nothing or empty.
    ''' </summary>
    Private _Attachments As List(Of String)
    ''' <summary>
    ''' True only while GetMailinhalt renders an HTML part; Platzhalterwert reads it to decide
    ''' whether substituted values are HTML-encoded.
    ''' </summary>
    Private _HtmlVorlage As Boolean

#End Region
#Region "Ctor"

    ''' <summary>
    ''' LogPfad serves both the tools logger and SendMail, which writes mailbee.log into this same
    ''' folder.
    ''' </summary>
    Public Sub New(ByVal LogPfad As String)
        'Licence
        tools.Lizenztool.InitializeDLL()
        tools.Lizenztool.InitializeDLL("TOOLS_LICENSE_KEY")
        Me.LogPfad = LogPfad
        tools.Logger.LogPfadFestlegen(LogPfad)
        MailBee.Global.LicenseKey = "MAILBEE_LICENSE_KEY"
    End Sub

#End Region
#Region "Props"

    Public Property HttpDateiPfad As String
        Set(ByVal value As String)
            _HttpDateiPfad = value
        End Set
        Get
            Return _HttpDateiPfad
        End Get
    End Property
    Public Property LokalerDateiPfad As String
        Set(ByVal value As String)
            _LokaleDateiPfad = value
        End Set
        Get
            Return _LokaleDateiPfad
        End Get
    End Property

    'SendMail Partner
    Public Property Kundenmail As String
        Set(ByVal value As String)
            _Kundenmail = value
        End Set
        Get
            Return _Kundenmail
        End Get
    End Property
    Public Property Kontonummer As String
        Set(ByVal value As String)
            _Kontonummer = value
        End Set
        Get
            Return _Kontonummer
        End Get
    End Property
    Public Property Firma As String
        Set(ByVal value As String)
            _Firma = value
        End Set
        Get
            Return _Firma
        End Get
    End Property
    Public Property Vorname As String
        Set(ByVal value As String)
            _Vorname = value
        End Set
        Get
            Return _Vorname
        End Get
    End Property
    Public Property Nachname As String
        Set(ByVal value As String)
            _Nachname = value
        End Set
        Get
            Return _Nachname
        End Get
    End Property
    Public Property Menge As String
        Set(ByVal value As String)
            _Menge = value
        End Set
        Get
            Return _Menge
        End Get
    End Property
    Public Property PartnerFirma As String
        Set(ByVal value As String)
            _PartnerFirma = value
        End Set
        Get
            Return _PartnerFirma
        End Get
    End Property
    Public Property PartnerMail As String
        Set(ByVal value As String)
            _PartnerMail = value
        End Set
        Get
            Return _PartnerMail
        End Get
    End Property
    Public Property PartnerWWWW As String
        Set(ByVal value As String)
            _PartnerWWWW = value
        End Set
        Get
            Return _PartnerWWWW
        End Get
    End Property
    Public Property Datum As String
        Set(ByVal value As String)
            _Datum = value
        End Set
        Get
            Return _Datum
        End Get
    End Property
    Public Property BemerkungKunde As String
        Set(ByVal value As String)
            _BemerkungKunde = value
        End Set
        Get
            Return _BemerkungKunde
        End Get
    End Property
    ''' <summary>
    ''' Nothing is allowed here, because SendMail checks for Nothing before adding attachments.
    ''' </summary>
    Public Property Attachments As List(Of String)
        Set(ByVal value As List(Of String))
            _Attachments = value
        End Set
        Get
            Return _Attachments
        End Get
    End Property

#End Region
#Region "Properties"
    'Send Bestellmail Partner
    Public ReadOnly Property SendPartnerMail As Boolean
        Get
            ' Not cached: every read of this property renders and sends a new mail, so reading it
            ' twice sends two mails.
            Return SendBestellmail(MailKind.Partner)
        End Get
    End Property
    'Send Bestellmail intern
    Public ReadOnly Property SendBscMail As Boolean
        Get
            Return SendBestellmail(MailKind.BSC)
        End Get
    End Property
    'Send Kundenbestätigungsmail
    Public ReadOnly Property SendKundenmail As Boolean
        Get
            Return SendBestellmail(MailKind.Kunde)
        End Get
    End Property

#End Region
#Region "Funktionen"

    ''' <summary>
    ''' Returns True only when SendMail reports success. For Kunde and Partner, an address rejected
    ''' by CheckEMail leaves the Select without a return and reaches the final Return False, with no
    ''' message box.
    ''' </summary>
    Private Function SendBestellmail(ByVal Mailtyp As MailKind) As Boolean
        'Mailinhalt laden
        If MailinhaltLaden() Then
            ' The SMTP settings are read again from the local file on every send, so a fresh
            ' download takes effect at the next send.
            If SMTPini() Then
                'Mail versenden
                Select Case Mailtyp
                    Case MailKind.BSC
                        ' The internal order mail goes to the order address of the served SMTP
                        ' settings, which also sends it.
                        If Not SendMail(GetMailinhalt(Mailtyp, TemplatePart.Betreff),
                                        GetMailinhalt(Mailtyp, TemplatePart.HTML),
                                        GetMailinhalt(Mailtyp, TemplatePart.Text),
                                        SmtpAbsender,
                                        SmtpAbsender,
                                        Attachments) Then
                            ' Only the internal mail shows a box on a send failure; the customer
                            ' and partner branches return False silently, and SendMail has already
                            ' logged the reason.
                            MessageBox.Show("Die Mail konnte nicht gesendet werden", "Fehler", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                            Return False
                        Else
                            Return True
                        End If
                    Case MailKind.Kunde
                        If CheckEMail(Kundenmail) Then
                            ' The customer confirmation is sent without attachments, because the
                            ' optional Attachment argument is left at Nothing.
                            If Not SendMail(GetMailinhalt(Mailtyp, TemplatePart.Betreff),
                                            GetMailinhalt(Mailtyp, TemplatePart.HTML),
                                            GetMailinhalt(Mailtyp, TemplatePart.Text),
                                            SmtpAbsender,
                                            Kundenmail) Then

                                Return False
                            Else
                                Return True
                            End If
                        End If
                    Case MailKind.Partner
                        If CheckEMail(PartnerMail) Then
                            If Not SendMail(GetMailinhalt(Mailtyp, TemplatePart.Betreff),
                                            GetMailinhalt(Mailtyp, TemplatePart.HTML),
                                            GetMailinhalt(Mailtyp, TemplatePart.Text),
                                            SmtpAbsender,
                                            PartnerMail) Then
                                Return False
                            Else
                                Return True
                            End If
                        End If

                End Select
            Else
                ' SMTPini fails when the settings file yields an empty server or user name.
                MessageBox.Show("Die Mail konnte nicht gesendet werden", "SMTP-Einstellungen unvollständig!", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            End If
        Else
            ' Reached when any one of the ten local files is missing, even a template that belongs
            ' to a different mail kind.
            MessageBox.Show("Die Mail konnte nicht gesendet werden", "Mailinhalte unvollständig.", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End If
        Return False
    End Function
    Private Function SendMail(ByVal Betreff As String, ByVal HTML As String, ByVal TEXT As String, ByVal sender As String, ByVal empfaenger As String, Optional ByVal Attachment As List(Of String) = Nothing) As Boolean
        ' A new Smtp object is built for each call, so no server, recipient or attachment carries
        ' over between mails.
        Dim objSmtp As New Smtp
        Try
            'SMTP-Mail
            objSmtp.SmtpServers.Add(SmtpServer, SmtpUser, SmtpPasswort, MailBee.AuthenticationMethods.Auto)

            'Log-Einstellungen
            objSmtp.Log.Enabled = True
            ' The MailBee session log is written into the constructor's log folder; the Catch
            ' below logs this same path.
            objSmtp.Log.Filename = Path.Combine(LogPfad, "mailbee.log")

            'Mail zusammenbauen
            objSmtp.From.DisplayName = sender
            ' The sender address also serves as the display name, so recipients see the bare
            ' address as the sender's name.
            objSmtp.From.Email = sender
            objSmtp.To.AddFromString(empfaenger)

            objSmtp.Subject = Betreff

            objSmtp.BodyPlainText = TEXT
            ' HTML is empty when the HTML template file is empty or could not be read, because
            ' DateiLesen returns String.Empty in those cases. The plain text is then converted
            ' instead.
            If HTML = "" Then
                HTML = tools.HttpFunctions.HtmlFunctions.Text2Html(TEXT)
                ' Removes only this exact opening tag pair; a tag with different spacing or
                ' attribute order stays, and any closing tags are not touched.
                HTML = HTML.Replace("<font size=""2""><font face=""Arial"">", "")
            End If

            objSmtp.BodyHtmlText = HTML

            ' Anlagen hinzufügen
            If Not Attachment Is Nothing Then
                If Attachment.Count > 0 Then
                    For Each tmpPfad As String In Attachment
                        objSmtp.AddAttachment(tmpPfad)
                    Next
                End If
            End If

            'versenden
            If objSmtp.Send Then
                Return True
            Else
                ' Send returned False without throwing; the recipient is logged so the failed
                ' address can be found.
                Logschreiben("Die Mail konnte nicht an folgende Adresse gesendet werden: " & empfaenger & ".")
                Return False
            End If

        Catch ex As System.Exception
            ' Any exception while adding the server, adding attachments or sending ends here, and
            ' the caller gets False.
            Logschreiben("Es konnte keine Mail gesendet werden. Fehlermeldung: " & ex.Message)
            Logschreiben("Mailbee.log wurde geschrieben: " & Path.Combine(LogPfad, "mailbee.log"))
            Return False
        End Try
    End Function   'Mail versenden
    ''' <summary>
    ''' The file name is the enum member name plus ".txt" under LokalerDateiPfad, e.g.
    ''' TemplateFile.KundenText becomes "KundenText.txt". An unmatched kind or part falls through to
    ''' String.Empty.
    ''' </summary>
    Private Function GetMailinhalt(ByVal Mailtyp As MailKind, ByVal Inhalt As TemplatePart) As String
        ' Set before the template is read, because DateiLesen, PlatzhalterErsetzen and
        ' Platzhalterwert all run inside this call and read the flag. Values are then
        ' HTML-encoded only in the HTML part. For example, a Firma of "A & B" becomes "A &amp;
        ' B" in the HTML body but stays "A & B" in the subject and text.
        _HtmlVorlage = (Inhalt = TemplatePart.HTML)

        Select Case Mailtyp
            Case MailKind.BSC
                Select Case Inhalt
                    Case TemplatePart.Betreff
                        Return DateiLesen(LokalerDateiPfad & TemplateFile.BscBetreff.ToString & ".txt")
                    Case TemplatePart.Text
                        Return DateiLesen(LokalerDateiPfad & TemplateFile.BscText.ToString & ".txt")
                    Case TemplatePart.HTML
                        Return DateiLesen(LokalerDateiPfad & TemplateFile.BscHTML.ToString & ".txt")
                End Select
            Case MailKind.Kunde
                Select Case Inhalt
                    Case TemplatePart.Betreff
                        Return DateiLesen(LokalerDateiPfad & TemplateFile.KundenBetreff.ToString & ".txt")
                    Case TemplatePart.Text
                        Return DateiLesen(LokalerDateiPfad & TemplateFile.KundenText.ToString & ".txt")
                    Case TemplatePart.HTML
                        Return DateiLesen(LokalerDateiPfad & TemplateFile.KundenHTML.ToString & ".txt")
                End Select
            Case MailKind.Partner
                Select Case Inhalt
                    Case TemplatePart.Betreff
                        Return DateiLesen(LokalerDateiPfad & TemplateFile.PartnerBetreff.ToString & ".txt")
                    Case TemplatePart.Text
                        Return DateiLesen(LokalerDateiPfad & TemplateFile.PartnerText.ToString & ".txt")
                    Case TemplatePart.HTML
                        Return DateiLesen(LokalerDateiPfad & TemplateFile.PartnerHTML.ToString & ".txt")
                End Select
        End Select
        Return String.Empty
    End Function
    ''' <summary>
    ''' Reads the whole file and runs placeholder substitution on it. A missing file or a read error
    ''' is logged and returns String.Empty, which callers treat as an empty subject or body rather
    ''' than an error.
    ''' </summary>
    Private Function DateiLesen(ByVal Pfad As String) As String
        Dim Inhalt As String = String.Empty
        If File.Exists(Pfad) Then
            Dim FStream As New FileStream(Pfad, FileMode.Open, FileAccess.Read)
            ' Encoding.Default is the fallback; with detectEncodingFromByteOrderMarks set to True,
            ' a UTF-8 or UTF-16 byte order mark in the template overrides it.
            Dim InhFil As New StreamReader(FStream, System.Text.Encoding.Default, True)
            Try
                InhFil.BaseStream.Seek(0, SeekOrigin.Begin)
                ' ReadToEnd consumes the whole stream, so the loop body runs at most once. For an
                ' empty file Peek is -1 at once and Inhalt stays empty.
                While InhFil.Peek() > -1
                    Inhalt = InhFil.ReadToEnd()
                End While
                If Inhalt <> String.Empty Then
                    Inhalt = PlatzhalterErsetzen(Inhalt)
                End If
                Return Inhalt
            Catch ex As Exception
                Logschreiben("Fehler bei der Dateiverarbeitung: " & Pfad & ". Fehlermeldung: " & ex.Message)
                Return String.Empty
            Finally
                ' Runs after the Return in Try or Catch as well, so the file handle is released on
                ' every path.
                FStream.Flush()
                FStream.Close()
                InhFil.Dispose()
            End Try
        Else
            Logschreiben("Datei nicht vorhanden: " & Pfad)
            Return String.Empty
        End If
    End Function
    ''' <summary>
    ''' Each token is a PlaceholderKind member name between percent signs, matched case-sensitively.
    ''' For example, with Menge "3", the text "%Menge% Stück" becomes "3 Stück". An unset property
    ''' gives Nothing, and String.Replace with Nothing removes the token.
    ''' </summary>
    Private Function PlatzhalterErsetzen(ByVal Inhalt As String) As String
        If Inhalt = String.Empty Then
            Return String.Empty
        End If

        ' Text without any "%" cannot hold a token, so all eleven replacements are skipped.
        If Inhalt.Contains("%") Then
            Inhalt = Inhalt.Replace("%" & PlaceholderKind.Datum.ToString & "%", Platzhalterwert(Datum))
            Inhalt = Inhalt.Replace("%" & PlaceholderKind.Kontonummer.ToString & "%", Platzhalterwert(Kontonummer))
            Inhalt = Inhalt.Replace("%" & PlaceholderKind.Firma.ToString & "%", Platzhalterwert(Firma))
            Inhalt = Inhalt.Replace("%" & PlaceholderKind.Kunden_Email.ToString & "%", Platzhalterwert(Kundenmail))
            Inhalt = Inhalt.Replace("%" & PlaceholderKind.Menge.ToString & "%", Platzhalterwert(Menge))
            Inhalt = Inhalt.Replace("%" & PlaceholderKind.Nachname.ToString & "%", Platzhalterwert(Nachname))
            Inhalt = Inhalt.Replace("%" & PlaceholderKind.Partner_Firma.ToString & "%", Platzhalterwert(PartnerFirma))
            Inhalt = Inhalt.Replace("%" & PlaceholderKind.Partner_EMail.ToString & "%", Platzhalterwert(PartnerMail))
            Inhalt = Inhalt.Replace("%" & PlaceholderKind.Partner_WWWW.ToString & "%", Platzhalterwert(PartnerWWWW))
            Inhalt = Inhalt.Replace("%" & PlaceholderKind.Vorname.ToString & "%", Platzhalterwert(Vorname))
            Inhalt = Inhalt.Replace("%" & PlaceholderKind.Bem_Kunde.ToString & "%", Platzhalterwert(BemerkungKunde))
        End If

        Return Inhalt
    End Function     'Mailinhalt ersetzen
    ''' <summary>
    ''' While the HTML part is being rendered, values are encoded so that characters such as "&lt;"
    ''' or "&amp;" become "&amp;lt;" or "&amp;amp;" and cannot alter the template markup. Subject
    ''' and text values pass through unchanged.
    ''' </summary>
    Private Function Platzhalterwert(ByVal Wert As String) As String
        If _HtmlVorlage Then
            Return WebUtility.HtmlEncode(Wert)
        End If
        Return Wert
    End Function
    ''' <summary>
    ''' Checks only that the files exist, not their content. All ten files must be present whichever
    ''' mail kind is being sent.
    ''' </summary>
    Private Function MailinhaltLaden() As Boolean
        If Not File.Exists(LokalerDateiPfad & TemplateFile.SmtpEinstellungen.ToString & ".txt") Then
            Return False
        End If
        If Not File.Exists(LokalerDateiPfad & TemplateFile.BscHTML.ToString & ".txt") Then
            Return False
        End If
        If Not File.Exists(LokalerDateiPfad & TemplateFile.BscText.ToString & ".txt") Then
            Return False
        End If
        If Not File.Exists(LokalerDateiPfad & TemplateFile.BscBetreff.ToString & ".txt") Then
            Return False
        End If

        If Not File.Exists(LokalerDateiPfad & TemplateFile.KundenHTML.ToString & ".txt") Then
            Return False
        End If
        If Not File.Exists(LokalerDateiPfad & TemplateFile.KundenText.ToString & ".txt") Then
            Return False
        End If
        If Not File.Exists(LokalerDateiPfad & TemplateFile.KundenBetreff.ToString & ".txt") Then
            Return False
        End If

        If Not File.Exists(LokalerDateiPfad & TemplateFile.PartnerHTML.ToString & ".txt") Then
            Return False
        End If
        If Not File.Exists(LokalerDateiPfad & TemplateFile.PartnerText.ToString & ".txt") Then
            Return False
        End If
        If Not File.Exists(LokalerDateiPfad & TemplateFile.PartnerBetreff.ToString & ".txt") Then
            Return False
        End If

        Return True
    End Function
    ''' <summary>
    ''' Both path properties must be set before this is called. It normalizes their trailing
    ''' separators through the setters, which also fixes the paths used later for sending. Each
    ''' download deletes the old local copy first. The return value reflects only the last download,
    ''' PartnerBetreff; failures of the other nine are reported only through the log.
    ''' </summary>
    Public Function GetVorlagenDateien() As Boolean
        If Not HttpDateiPfad.EndsWith("/") Then
            HttpDateiPfad = HttpDateiPfad & "/"
        End If
        If Not LokalerDateiPfad.EndsWith("\") Then
            LokalerDateiPfad = LokalerDateiPfad & "\"
        End If
        DateiHerunterladen(HttpDateiPfad & TemplateFile.SmtpEinstellungen.ToString & ".txt", LokalerDateiPfad & TemplateFile.SmtpEinstellungen.ToString & ".txt")
        DateiHerunterladen(HttpDateiPfad & TemplateFile.BscHTML.ToString & ".txt", LokalerDateiPfad & TemplateFile.BscHTML.ToString & ".txt")
        DateiHerunterladen(HttpDateiPfad & TemplateFile.BscText.ToString & ".txt", LokalerDateiPfad & TemplateFile.BscText.ToString & ".txt")
        DateiHerunterladen(HttpDateiPfad & TemplateFile.BscBetreff.ToString & ".txt", LokalerDateiPfad & TemplateFile.BscBetreff.ToString & ".txt")

        DateiHerunterladen(HttpDateiPfad & TemplateFile.KundenHTML.ToString & ".txt", LokalerDateiPfad & TemplateFile.KundenHTML.ToString & ".txt")
        DateiHerunterladen(HttpDateiPfad & TemplateFile.KundenText.ToString & ".txt", LokalerDateiPfad & TemplateFile.KundenText.ToString & ".txt")
        DateiHerunterladen(HttpDateiPfad & TemplateFile.KundenBetreff.ToString & ".txt", LokalerDateiPfad & TemplateFile.KundenBetreff.ToString & ".txt")

        DateiHerunterladen(HttpDateiPfad & TemplateFile.PartnerHTML.ToString & ".txt", LokalerDateiPfad & TemplateFile.PartnerHTML.ToString & ".txt")
        DateiHerunterladen(HttpDateiPfad & TemplateFile.PartnerText.ToString & ".txt", LokalerDateiPfad & TemplateFile.PartnerText.ToString & ".txt")
        Return DateiHerunterladen(HttpDateiPfad & TemplateFile.PartnerBetreff.ToString & ".txt", LokalerDateiPfad & TemplateFile.PartnerBetreff.ToString & ".txt")
    End Function
    ''' <summary>
    ''' Deleting the local copy before downloading means a failed download leaves no old file
    ''' behind. MailinhaltLaden then returns False instead of sending with an earlier template.
    ''' </summary>
    Private Function DateiHerunterladen(ByVal HttpDateiPfad As String, ByVal tmpLokalerPfad As String) As Boolean
        ' Lokale Datei löschen
        If System.IO.File.Exists(tmpLokalerPfad) Then
            System.IO.File.Delete(tmpLokalerPfad)
        End If
        Try
            Dim DLW As New WebClient
            ' DownloadFile returns when the file is complete. A failed transfer throws into the
            ' Catch below and leaves no local file.
            DLW.DownloadFile(New Uri(HttpDateiPfad), tmpLokalerPfad)
            ' DownloadFile has returned without an exception here, so the file normally exists;
            ' the check still guards the True result.
            If File.Exists(tmpLokalerPfad) Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Logschreiben("Die folgende Datei konnte nicht heruntergeladen werden: " & tmpLokalerPfad & ". Fehlermeldung: " & ex.Message)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Loads the SMTP fields shared with SendMail from the downloaded settings file. Only server
    ''' and user are required; sender and password may be empty and still count as valid.
    ''' </summary>
    Private Function SMTPini() As Boolean
        Dim Pruefer As Boolean = True
        ' SMTP-Server lesen
        Dim tmpsmtpIni As SmtpConfig
        ' SmtpConfig receives the log folder as well as the path of the settings file.
        tmpsmtpIni = New SmtpConfig(LokalerDateiPfad & TemplateFile.SmtpEinstellungen.ToString & ".txt", LogPfad)
        SmtpServer = tmpsmtpIni.Server
        SmtpUser = tmpsmtpIni.User
        SmtpAbsender = tmpsmtpIni.Absender
        SmtpPasswort = tmpsmtpIni.Passwort

        If SmtpServer = String.Empty Then
            Pruefer = False
        End If
        If SmtpUser = String.Empty Then
            Pruefer = False
        End If
        Return Pruefer
    End Function

#End Region

End Class
