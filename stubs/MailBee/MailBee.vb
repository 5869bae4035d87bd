' Stand-in for the MailBee SMTP component, which can't be had here: the members that the program calls,
' handing the work on to System.Net.Mail.
Namespace MailBee

    Public Class [Global]
        ''' <summary>Kept as set; nothing checks it.</summary>
        Public Shared Property LicenseKey As String
    End Class

    Public Enum AuthenticationMethods
        Auto
    End Enum

End Namespace

Namespace MailBee.SmtpMail

    Public Class SmtpServer
        Public Property Name As String
        Public Property AccountName As String
        Public Property Password As String
        Public Property AuthMethods As AuthenticationMethods
    End Class

    Public Class SmtpServerCollection
        Inherits List(Of SmtpServer)

        Public Overloads Sub Add(ByVal Name As String, ByVal AccountName As String, ByVal Password As String, ByVal AuthMethods As AuthenticationMethods)
            Add(New SmtpServer With {.Name = Name, .AccountName = AccountName, .Password = Password, .AuthMethods = AuthMethods})
        End Sub
    End Class

    Public Class Logger
        Public Property Enabled As Boolean
        Public Property Filename As String
    End Class

    Public Class EmailAddress
        Public Property DisplayName As String
        Public Property Email As String
    End Class

    Public Class EmailAddressCollection
        Inherits List(Of String)

        ''' <summary>Adds the addresses of a list separated by "," or ";".</summary>
        Public Sub AddFromString(ByVal Adressen As String)
            AddRange((Adressen & "").Split({","c, ";"c}, StringSplitOptions.RemoveEmptyEntries).Select(Function(a) a.Trim).Where(Function(a) a <> ""))
        End Sub
    End Class

    Public Class Smtp

        Public ReadOnly Property SmtpServers As New SmtpServerCollection
        Public ReadOnly Property Log As New Logger
        Public ReadOnly Property From As New EmailAddress
        Public ReadOnly Property [To] As New EmailAddressCollection
        Public Property Subject As String
        Public Property BodyPlainText As String
        Public Property BodyHtmlText As String

        Private ReadOnly _Anlagen As New List(Of String)

        Public Sub AddAttachment(ByVal Pfad As String)
            _Anlagen.Add(Pfad)
        End Sub

        ''' <summary>
        ''' Sends the mail through the first server on port 25; False when it could not be sent.
        ''' </summary>
        Public Function Send() As Boolean
            Try
                Dim server As SmtpServer = SmtpServers(0)
                Using mail As New System.Net.Mail.MailMessage()
                    mail.From = New System.Net.Mail.MailAddress(From.Email, From.DisplayName)
                    For Each adresse As String In [To]
                        mail.To.Add(adresse)
                    Next
                    mail.Subject = Subject
                    mail.AlternateViews.Add(System.Net.Mail.AlternateView.CreateAlternateViewFromString(BodyPlainText & "", System.Text.Encoding.UTF8, "text/plain"))
                    If Not String.IsNullOrEmpty(BodyHtmlText) Then
                        mail.AlternateViews.Add(System.Net.Mail.AlternateView.CreateAlternateViewFromString(BodyHtmlText, System.Text.Encoding.UTF8, "text/html"))
                    End If
                    For Each anlage As String In _Anlagen
                        mail.Attachments.Add(New System.Net.Mail.Attachment(anlage))
                    Next
                    Using client As New System.Net.Mail.SmtpClient(server.Name, 25)
                        ' The stored AuthMethods value is never read here: credentials are set
                        ' whenever an account name is given, and the SMTP client negotiates on its
                        ' own, whereas MailBee applies the chosen authentication methods.
                        If Not String.IsNullOrEmpty(server.AccountName) Then
                            client.Credentials = New System.Net.NetworkCredential(server.AccountName, server.Password)
                        End If
                        client.Send(mail)
                    End Using
                End Using
                Protokoll("gesendet an " & String.Join(", ", [To]))
                Return True
            Catch ex As Exception
                Protokoll("nicht gesendet an " & String.Join(", ", [To]) & ": " & ex.Message)
                Return False
            End Try
        End Function

        ''' <summary>
        ''' Writes one summary line per Send, with the recipients and any error message, while
        ''' MailBee's log records the SMTP session itself.
        ''' </summary>
        Private Sub Protokoll(ByVal Text As String)
            If Not Log.Enabled OrElse String.IsNullOrEmpty(Log.Filename) Then Return
            Try
                File.AppendAllText(Log.Filename, DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss") & " " & Text & Environment.NewLine)
            Catch ex As Exception
            End Try
        End Sub

    End Class

End Namespace
