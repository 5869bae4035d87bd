Namespace tools
    ''' <summary>
    ''' Writes one time-stamped line per call into LogPfad &amp; yyyy\MM\dd_log.txt, the file that
    ''' the program's Protokoll tab reads back.
    ''' </summary>
    Public Class Logger

        Private Shared _LogPfad As String = ""
        Private Shared ReadOnly _Sperre As New Object

        Public Shared Sub LogPfadFestlegen(ByVal Pfad As String)
            If Not AppState.SessionState.IsReady Then Return
            _LogPfad = Pfad & ""
        End Sub

        Public Shared Sub Logschreiben(ByVal Text As String)
            If Not AppState.SessionState.IsReady Then Return
            Dim jetzt As DateTime = DateTime.Now
            Dim datei As String = _LogPfad & jetzt.ToString("yyyy") & "\" & jetzt.ToString("MM") & "\" & jetzt.ToString("dd") & "_log.txt"
            Try
                SyncLock _Sperre
                    Dim ordner As String = System.IO.Path.GetDirectoryName(datei)
                    If ordner <> "" AndAlso Not System.IO.Directory.Exists(ordner) Then
                        System.IO.Directory.CreateDirectory(ordner)
                    End If
                    System.IO.File.AppendAllText(datei, jetzt.ToString("dd.MM.yyyy HH:mm:ss") & " " & Text & vbCrLf)
                End SyncLock
            Catch ex As Exception
                ' A log that cannot be written must not stop the program.
            End Try
        End Sub

    End Class
End Namespace
