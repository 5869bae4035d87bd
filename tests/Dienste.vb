Imports System.Net
Imports System.Net.Sockets
Imports System.Threading

''' <summary>A listener on 127.0.0.1 that serves one connection after another in the background until disposed.</summary>
Public MustInherit Class LokalerDienst
    Implements IDisposable

    Protected ReadOnly Listener As TcpListener

    ''' <summary>
    ''' Binds to the loopback address only, so nothing outside this machine can connect. Listening
    ''' starts before the accept thread runs, so a client that connects right after construction is
    ''' queued rather than refused. The background thread does not keep the test process alive.
    ''' </summary>
    Protected Sub New(ByVal Port As Integer)
        Listener = New TcpListener(IPAddress.Loopback, Port)
        Listener.Start()
        Dim t As New Thread(AddressOf Annehmen) With {.IsBackground = True}
        t.Start()
    End Sub

    ''' <summary>
    ''' Called on the accept thread for one connection at a time. The next connection is not
    ''' accepted until this returns, so a handler that hangs blocks every later client.
    ''' </summary>
    Protected MustOverride Sub Bedienen(ByVal Strom As NetworkStream)

    ''' <summary>
    ''' The loop has no normal exit: Stop in Dispose makes AcceptTcpClient throw, and the Catch ends
    ''' the thread. Because the Catch sits outside the Do, an exception thrown from Bedienen also
    ''' ends the loop, and no later connection is served.
    ''' </summary>
    Private Sub Annehmen()
        Try
            Do
                ' Using closes the client and its stream once Bedienen returns, which is how each
                ' reply ends.
                Using client As TcpClient = Listener.AcceptTcpClient()
                    Bedienen(client.GetStream())
                End Using
            Loop
        Catch ex As Exception
            ' The listener was stopped.
        End Try
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Listener.Stop()
    End Sub
End Class

''' <summary>A small SMTP sink on 127.0.0.1 that keeps every message it receives.</summary>
Public Class SmtpSenke
    Inherits LokalerDienst

    ''' <summary>
    ''' Each entry holds the DATA part of one message as received: headers and body, lines joined by
    ''' AppendLine, without the closing dot line.
    ''' </summary>
    Public ReadOnly Nachrichten As New List(Of String)

    Public Sub New()
        ' The port is fixed at 25 to match the MailBee stub's Send, which always connects there.
        ' Only one sink can exist at a time, and port 25 must be free.
        MyBase.New(25)
    End Sub

    ''' <summary>
    ''' A minimal SMTP dialogue. EHLO gets a single 250 line, so no extensions are advertised, and
    ''' every command other than EHLO, DATA and QUIT (MAIL, RCPT and so on) gets "250 ok". The loop
    ''' ends on QUIT or when the client closes the connection.
    ''' </summary>
    Protected Overrides Sub Bedienen(ByVal Strom As NetworkStream)
        Dim leser As New StreamReader(Strom)
        ' AutoFlush sends each reply at once, and CRLF is the line ending SMTP requires.
        Dim schreiber As New StreamWriter(Strom) With {.AutoFlush = True, .NewLine = vbCrLf}
        schreiber.WriteLine("220 localhost")
        Do
            Dim zeile As String = leser.ReadLine()
            If zeile Is Nothing Then Exit Do
            Dim befehl As String = zeile.ToUpperInvariant
            If befehl.StartsWith("EHLO") Then
                schreiber.WriteLine("250 localhost")
            ElseIf befehl.StartsWith("DATA") Then
                schreiber.WriteLine("354 weiter")
                Dim text As New Text.StringBuilder
                Do
                    zeile = leser.ReadLine()
                    ' A lone dot ends the data. A closed connection also ends it, and the partial
                    ' text is still stored below.
                    If zeile Is Nothing OrElse zeile = "." Then Exit Do
                    text.AppendLine(zeile)
                Loop
                ' The lock is taken because this runs on the accept thread while the test thread
                ' reads the list.
                SyncLock Nachrichten
                    Nachrichten.Add(text.ToString)
                End SyncLock
                schreiber.WriteLine("250 ok")
            ElseIf befehl.StartsWith("QUIT") Then
                schreiber.WriteLine("221 bye")
                Exit Do
            Else
                schreiber.WriteLine("250 ok")
            End If
        Loop
    End Sub
End Class

''' <summary>
''' Serves the files of one folder on 127.0.0.1, also as the HTTP proxy for any host, so that a
''' fixed service address in the program reaches this folder when WebRequest.DefaultWebProxy points here.
''' </summary>
Public Class DateiServer
    Inherits LokalerDienst

    Private ReadOnly _ordner As String
    ''' <summary>Milliseconds each answer waits, as on a slow line.</summary>
    Public Verzoegerung As Integer

    Public Sub New(ByVal Ordner As String)
        ' Port 0 lets the system pick a free port, which Adresse reads back from LocalEndpoint.
        MyBase.New(0)
        _ordner = Ordner
    End Sub

    Public ReadOnly Property Adresse As String
        Get
            Return "http://127.0.0.1:" & CType(Listener.LocalEndpoint, IPEndPoint).Port & "/"
        End Get
    End Property

    Protected Overrides Sub Bedienen(ByVal Strom As NetworkStream)
        Dim leser As New StreamReader(Strom)
        Dim anfrage As String = leser.ReadLine()
        ' Skips the request headers up to the empty line. If the client closes first, ReadLine
        ' gives Nothing, which VB compares as equal to "", so the loop also ends then.
        Do While leser.ReadLine() <> ""
        Loop
        Dim name As String = Path.GetFileName(New Uri(New Uri("http://localhost/"), anfrage.Split(" "c)(1)).AbsolutePath)
        Dim datei As String = Path.Combine(_ordner, name)
        ' A missing file gets an empty body under the 404 status line below.
        Dim inhalt As Byte() = If(File.Exists(datei), File.ReadAllBytes(datei), New Byte() {})
        ' HTTP/1.0 with Content-Length and Connection: close, so the client reads exactly the body
        ' and then sees the connection end.
        Dim kopf As Byte() = Text.Encoding.ASCII.GetBytes(If(File.Exists(datei), "HTTP/1.0 200 OK", "HTTP/1.0 404 Not Found") & vbCrLf & "Content-Length: " & inhalt.Length & vbCrLf & "Connection: close" & vbCrLf & vbCrLf)
        ' The delay comes before the status line, so the whole answer arrives late, not just its
        ' body.
        Thread.Sleep(Verzoegerung)
        Strom.Write(kopf, 0, kopf.Length)
        Strom.Write(inhalt, 0, inhalt.Length)
    End Sub
End Class
