' Stand-in for the AutoUpdater.NET library, which can't be had here: reads the appcast XML and, only for a
' newer version, asks the user whether to open its url. Every failure is silent.
Imports System.Threading

Namespace AutoUpdaterDotNET
    Public Class AutoUpdater

        ''' <summary>Kept as set.</summary>
        Public Shared LetUserSelectRemindLater As Boolean
        ''' <summary>Kept as set.</summary>
        Public Shared OpenDownloadPage As Boolean
        Public Shared AppCastURL As String

        ''' <summary>Returns at once; the check runs in the background.</summary>
        Public Shared Sub Start()
            Dim fenster As SynchronizationContext = SynchronizationContext.Current
            Dim url As String = AppCastURL
            Dim programm As Reflection.Assembly = If(Reflection.Assembly.GetEntryAssembly(), Reflection.Assembly.GetCallingAssembly())
            Dim pruefung As New Thread(Sub() Pruefen(url, programm.GetName().Version, fenster))
            pruefung.IsBackground = True
            pruefung.Start()
        End Sub

        Private Shared Sub Pruefen(ByVal Url As String, ByVal Lokal As Version, ByVal Fenster As SynchronizationContext)
            Try
                Dim xml As New Xml.XmlDocument()
                xml.XmlResolver = Nothing
                Using web As New Net.WebClient()
                    xml.LoadXml(web.DownloadString(Url))
                End Using
                Dim online As New Version(xml.SelectSingleNode("//item/version").InnerText.Trim)
                Dim seite As String = xml.SelectSingleNode("//item/url").InnerText.Trim
                If online <= Lokal Then Return
                Dim fragen As SendOrPostCallback =
                    Sub(s)
                        If Windows.Forms.MessageBox.Show("Version " & online.ToString & " ist verfügbar (installiert: " & Lokal.ToString & ")." & vbNewLine & "Möchten Sie die Download-Seite öffnen?", "Update verfügbar", Windows.Forms.MessageBoxButtons.YesNo, Windows.Forms.MessageBoxIcon.Information) = Windows.Forms.DialogResult.Yes Then
                            Try
                                Diagnostics.Process.Start(seite)
                            Catch ex As Exception
                            End Try
                        End If
                    End Sub
                If Fenster Is Nothing Then
                    fragen(Nothing)
                Else
                    Fenster.Post(fragen, Nothing)
                End If
            Catch ex As Exception
                ' No network or a bad appcast must not stop the program.
            End Try
        End Sub

    End Class
End Namespace
