' Decides whether a newer product version is published by reading an INI-style version file, and
' sends an HTTP GET to a URL and hands back the reply text. For cHttpVersionsKontrolle, the caller
' first sets VersionsDatei and VersionsStandLokal and then reads NeueVersionVorhanden. That read
' reloads product name, online version, setup file and message from the file, and the other
' read-only properties return those cached values. HttpTools.SMS_HTTP_SEND builds a request with
' an optional proxy and returns the trimmed body. Both routines act only when
' AppState.SessionState.IsReady is True.
Imports System
Imports System.Net
Imports System.IO
Imports System.Web
Imports System.Net.Mail
Imports System.Net.Sockets

Imports System.Security.Cryptography
Imports System.Drawing


#Region "NameSpace: HttpFunctions"
Namespace tools.HttpFunctions

#Region "Class: cHttpVersionsKontrolle"
Public Class cHttpVersionsKontrolle

    ' ----------------------------------------------------------------------
    '   Methoden zum Überprüfen auf Updates etc.
    ' ----------------------------------------------------------------------
    Private pVersionsDatei As String
    Private pVersionsStandLokal As String
    Private pVersionsStandOnline As String
    Private pProduktName As String
    Private pOnlineSetupDatei As String
    Private pMeldungsText As String

    ' ----------------------------------------------------------------------
    '   Standard NEW-Event
    ' ----------------------------------------------------------------------
    Public Sub New()
        MyBase.New()
    End Sub

    ' ----------------------------------------------------------------------
    '   Standard DESTRUCTOR-Event
    ' ----------------------------------------------------------------------
    Protected Overrides Sub Finalize()
        Try
        Catch ex As Exception
        End Try
    End Sub

    ' ----------------------------------------------------------------------
    '   Datei, in der Versionsstand steht
    ' ----------------------------------------------------------------------
    Public WriteOnly Property VersionsDatei() As Object
        Set(ByVal value As Object)
            pVersionsDatei = CStr(value)
        End Set
    End Property

    ' ----------------------------------------------------------------------
    '   Lokaler Versionstand
    ' ----------------------------------------------------------------------
    Public WriteOnly Property VersionsStandLokal() As String
        Set(ByVal value As String)
            pVersionsStandLokal = value
        End Set
    End Property

    ' ----------------------------------------------------------------------
    '   Gibt an den Online-Versionsstand (Kann z.B. auch in Controls 
    '   geschrieben werden in SAP.Update)
    ' ----------------------------------------------------------------------
    Public ReadOnly Property VersionsStandOnline() As String
        Get
            ' Empty until NeueVersionVorhanden has been read at least once, since only
            ' IstOnlineVersionNeuer assigns this field.
            Return pVersionsStandOnline
        End Get
    End Property

    ' ----------------------------------------------------------------------
    '   Produktname (in SAP-Update überschreiben)
    ' ----------------------------------------------------------------------
    Public ReadOnly Property ProduktName() As String
        Get
            Return pProduktName
        End Get
    End Property

    ' ----------------------------------------------------------------------
    '   Dateiname für Update-Setup
    ' ----------------------------------------------------------------------
    Public ReadOnly Property OnlineSetupDatei() As String
        Get
            Return pOnlineSetupDatei
        End Get
    End Property

    ' ----------------------------------------------------------------------
    '   Meldungstext, wenn neue Version online steht.
    ' ----------------------------------------------------------------------
    Public ReadOnly Property MeldungsText() As String
        Get
            Return pMeldungsText
        End Get
    End Property

    ' ----------------------------------------------------------------------
    '   Methode zur Online-Prüfung auf eine neue Version (sofern 
    '   Versionskontrolle überhaupt vorhanden ist)
    ' ----------------------------------------------------------------------
    Public ReadOnly Property NeueVersionVorhanden() As Boolean
        Get
            ' Every read re-runs the file check, so reading this property also refreshes
            ' ProduktName, VersionsStandOnline, OnlineSetupDatei and MeldungsText.
            Return IstOnlineVersionNeuer()
        End Get
    End Property

    Private Function IstOnlineVersionNeuer() As Boolean
        ' When the session is not ready, nothing is read and the fields keep their earlier values;
        ' execution falls through to the final Return.
        If AppState.SessionState.IsReady = True Then
            Dim isNewVersion As Boolean = False
            Try
                If System.IO.File.Exists(pVersionsDatei) Then
                    ' All four values come from the section "System", each defaulting to an empty
                    ' string when its key is absent.
                    pProduktName = Utility.INI_Read("System", "CompanyName", "", pVersionsDatei)
                    pVersionsStandOnline = Utility.INI_Read("System", "Version", "", pVersionsDatei)
                    pOnlineSetupDatei = Utility.INI_Read("System", "Setup", "", pVersionsDatei)
                    pMeldungsText = Utility.INI_Read("System", "Comment", "", pVersionsDatei)
                    ' The local version is passed first and the online version second; only a
                    ' result above zero counts as a newer version, so zero or a negative result
                    ' gives False.
                    Dim currentResult As Int32 = Utility.VersionenVergleich(pVersionsStandLokal, VersionsStandOnline)
                    If currentResult > 0 Then
                        '   Ist eine neue Version vorhanden:
                        Return True
                    Else
                        '   Keine neue Version vorhanden:
                        Return False
                    End If
                Else
                    ' A missing file clears every cached value, so values from an earlier
                    ' successful read are not reported afterwards.
                    pProduktName = ""
                    pVersionsStandOnline = ""
                    pOnlineSetupDatei = ""
                    pMeldungsText = ""
                    Return False
                End If
            Catch ex As Exception
                ' Any failure while reading or comparing gives False, and fields assigned before
                ' the failure keep their new values.
                Return False
            End Try
        End If
        ' In a Boolean function, Nothing converts to False, so a not-ready session also reports no
        ' new version.
        Return Nothing
    End Function

End Class
#End Region

End Namespace
#End Region

' ----------------------------------------------------------------------
'   Systemeigene Mehtoden (Aufgaben)
' ----------------------------------------------------------------------
#Region "NameSpace"
Namespace tools

#Region "Class: HttpTools"
Public Class HttpTools

    ' ----------------------------------------------------------------------
    '   SMS senden mit XPLANT bzw. netsms
    ' ----------------------------------------------------------------------
    Public Shared Function SMS_HTTP_SEND(ByVal URL As String, ByVal ProxyDefault As Boolean, ByVal ProxyIndividuell As Boolean, ByVal ProxyServer As String, ByVal ProxyPort As Integer, ByVal ProxyUser As String, ByVal ProxyPasswort As String)
        ' The function has no declared return type, so it returns Object, and a not-ready session
        ' yields Nothing.
        If AppState.SessionState.IsReady = True Then
            Try
                ' WebRequest.Create picks the request type from the URL scheme; if the result
                ' cannot be converted to HttpWebRequest, the general Exception handler below
                ' catches it.
                Dim wreq As System.Net.HttpWebRequest = System.Net.WebRequest.Create(URL)
                wreq.ProtocolVersion = System.Net.HttpVersion.Version10
                ' Timeout is in milliseconds, so a reply slower than 7000 ms raises a WebException
                ' that is caught below.
                wreq.Timeout = 7000
                wreq.UserAgent = "http://updateservice.welritra.com/"
                '   Abfrage Proxy Defaultwerte
                If ProxyDefault = True Then
                    Dim defaultProxy As System.Net.IWebProxy = System.Net.WebRequest.DefaultWebProxy
                    wreq.Proxy = defaultProxy
                End If
                '   Abfrage Proxy Individuelle Einstellungen
                If ProxyIndividuell = True Then
                    ' The proxy is built from server name and port, and the given user and
                    ' password are sent as its credentials.
                    Dim proxy As New System.Net.WebProxy(ProxyServer, ProxyPort)
                    proxy.Credentials = New System.Net.NetworkCredential(ProxyUser, ProxyPasswort)
                    wreq.Proxy = proxy
                End If
                ' GetResponse raises a WebException for connection failures and for error status
                ' codes, so only a successful reply reaches the reading code.
                Dim Antwort As System.Net.HttpWebResponse = wreq.GetResponse()
                Dim stream As System.IO.Stream = Antwort.GetResponseStream()
                Dim reader As New System.IO.StreamReader(stream)
                Dim myResult As String = reader.ReadToEnd
                ' Closing the response releases the underlying connection after the whole body has
                ' been read into myResult.
                Antwort.Close()
                ' Leading and trailing whitespace, such as a trailing line break, is removed
                ' before the text is returned.
                Return myResult.Trim
            Catch eweb As System.Net.WebException
                ' Errors are not thrown; they are returned as text passed through Utility.CryptNew,
                ' while a successful reply is returned as plain trimmed text.
                Return Utility.CryptNew("Fehler beim Verbindungsaufbau:" & eweb.Message)
            Catch ehttp As System.Net.HttpListenerException
                ' Each handler uses the same prefix, so a caller sees the same error text format
                ' whichever exception type occurred.
                Return Utility.CryptNew("Fehler beim Verbindungsaufbau:" & ehttp.Message)
            Catch ep As System.Net.ProtocolViolationException
                Return Utility.CryptNew("Fehler beim Verbindungsaufbau:" & ep.Message)
            Catch ex As Exception
                '   Fehler beim erstellen des Webrequests:
                Return Utility.CryptNew("Fehler beim Verbindungsaufbau:" & ex.Message)
            Finally
                ' The Finally block forces a garbage collection on every call, including after the
                ' Return statements inside the Try.
                GC.Collect()
            End Try
        End If
        ' Reached only when the session is not ready, because every path inside the Try returns.
        Return Nothing
    End Function

End Class
#End Region

End Namespace
#End Region
