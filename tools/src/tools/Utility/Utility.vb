Imports System.IO
Imports System.Security.Cryptography
Imports System.Text

Namespace tools
    Public Module Utility

        ''' <summary>
        ''' Default for INI_Read that means "the key must exist": no real value equals it.
        ''' </summary>
        Public Const eMustExist As String = Chr(0) & "eMustExist" & Chr(0)

        Private ReadOnly CryptSchluessel As Byte() = New SHA256Managed().ComputeHash(Encoding.UTF8.GetBytes("tools.Utility.CryptNew"))

#Region "INI"

        ''' <summary>
        ''' Reads key from [section] of an INI file; names are matched without case. A missing file,
        ''' section or key gives the default.
        ''' </summary>
        Public Function INI_Read(ByVal Section As String, ByVal Key As String, ByVal DefaultValue As String, ByVal Datei As String) As String
            If Not AppState.SessionState.IsReady Then Return Nothing
            If Not File.Exists(Datei) Then Return DefaultValue
            Dim zeilen As String() = File.ReadAllLines(Datei)
            Dim von As Integer = SectionStart(zeilen, Section)
            If von < 0 Then Return DefaultValue
            Dim i As Integer = KeyZeile(zeilen, von, Key)
            If i < 0 Then Return DefaultValue
            Return zeilen(i).Substring(zeilen(i).IndexOf("="c) + 1).Trim
        End Function

        ''' <summary>
        ''' Writes key=value into [section], creating the file, the section or the key as needed and
        ''' keeping all other lines.
        ''' </summary>
        Public Sub INI_Write(ByVal Section As String, ByVal Key As String, ByVal Value As String, ByVal Datei As String)
            If Not AppState.SessionState.IsReady Then Return
            Dim zeilen As New List(Of String)
            If File.Exists(Datei) Then zeilen.AddRange(File.ReadAllLines(Datei))
            Dim neu As String = Key & "=" & Value
            Dim von As Integer = SectionStart(zeilen, Section)
            If von < 0 Then
                zeilen.Add("[" & Section & "]")
                zeilen.Add(neu)
            Else
                Dim i As Integer = KeyZeile(zeilen, von, Key)
                If i >= 0 Then
                    zeilen(i) = neu
                Else
                    ' After the section's last non-empty line.
                    Dim ende As Integer = von
                    For j As Integer = von + 1 To zeilen.Count - 1
                        If IstSection(zeilen(j)) Then Exit For
                        If zeilen(j).Trim <> "" Then ende = j
                    Next
                    zeilen.Insert(ende + 1, neu)
                End If
            End If
            File.WriteAllLines(Datei, zeilen)
        End Sub

        Private Function IstSection(ByVal Zeile As String) As Boolean
            Dim z As String = Zeile.Trim
            Return z.StartsWith("[") AndAlso z.EndsWith("]")
        End Function

        ''' <summary>Index of the [section] line, or -1.</summary>
        Private Function SectionStart(ByVal Zeilen As IList(Of String), ByVal Section As String) As Integer
            For i As Integer = 0 To Zeilen.Count - 1
                If IstSection(Zeilen(i)) AndAlso String.Equals(Zeilen(i).Trim.Trim("["c, "]"c).Trim, Section, StringComparison.OrdinalIgnoreCase) Then Return i
            Next
            Return -1
        End Function

        ''' <summary>Index of the key's line within the section starting at Von, or -1.</summary>
        Private Function KeyZeile(ByVal Zeilen As IList(Of String), ByVal Von As Integer, ByVal Key As String) As Integer
            For i As Integer = Von + 1 To Zeilen.Count - 1
                If IstSection(Zeilen(i)) Then Exit For
                Dim p As Integer = Zeilen(i).IndexOf("="c)
                If p > 0 AndAlso String.Equals(Zeilen(i).Substring(0, p).Trim, Key, StringComparison.OrdinalIgnoreCase) Then Return i
            Next
            Return -1
        End Function

#End Region

#Region "Verschlüsselung"

        ''' <summary>
        ''' Encrypts a text (AES, random IV) into Base64 for keeping it in an INI file.
        ''' </summary>
        Public Function CryptNew(ByVal Text As String) As String
            If Not AppState.SessionState.IsReady Then Return Nothing
            Using aes As Aes = Aes.Create()
                aes.Key = CryptSchluessel
                aes.GenerateIV()
                Using enc As ICryptoTransform = aes.CreateEncryptor()
                    Dim daten As Byte() = Encoding.UTF8.GetBytes(Text & "")
                    Dim verschluesselt As Byte() = enc.TransformFinalBlock(daten, 0, daten.Length)
                    Return Convert.ToBase64String(aes.IV.Concat(verschluesselt).ToArray)
                End Using
            End Using
        End Function

        ''' <summary>
        ''' Reverses CryptNew. An empty text, or one that CryptNew did not make, gives "".
        ''' </summary>
        Public Function DeCryptNew(ByVal Text As String) As String
            If Not AppState.SessionState.IsReady Then Return Nothing
            If String.IsNullOrEmpty(Text) Then Return ""
            Try
                Dim daten As Byte() = Convert.FromBase64String(Text)
                Using aes As Aes = Aes.Create()
                    aes.Key = CryptSchluessel
                    aes.IV = daten.Take(16).ToArray
                    Using dec As ICryptoTransform = aes.CreateDecryptor()
                        Return Encoding.UTF8.GetString(dec.TransformFinalBlock(daten, 16, daten.Length - 16))
                    End Using
                End Using
            Catch ex As Exception
                Return ""
            End Try
        End Function

#End Region

#Region "Sonstiges"

        Public Function CheckEMail(ByVal Adresse As String) As Boolean
            If Not AppState.SessionState.IsReady Then Return False
            If Adresse Is Nothing Then Return False
            Return System.Text.RegularExpressions.Regex.IsMatch(Adresse.Trim, "^[^@\s]+@[^@\s]+\.[^@\s.]+$")
        End Function

        ''' <summary>
        ''' Waits the given milliseconds while the window keeps handling its messages.
        ''' </summary>
        Public Sub wait(ByVal Millisekunden As Integer)
            If Not AppState.SessionState.IsReady Then Return
            Dim uhr As Diagnostics.Stopwatch = Diagnostics.Stopwatch.StartNew
            Do While uhr.ElapsedMilliseconds < Millisekunden
                System.Windows.Forms.Application.DoEvents()
                Threading.Thread.Sleep(10)
            Loop
        End Sub

        ''' <summary>
        ''' Positive when Online is newer than Lokal, 0 when equal, negative when older. Dotted parts
        ''' are compared as numbers, a missing part counts as 0.
        ''' </summary>
        Public Function VersionenVergleich(ByVal Lokal As String, ByVal Online As String) As Int32
            If Not AppState.SessionState.IsReady Then Return 0
            Dim l As String() = (Lokal & "").Trim.Split("."c)
            Dim o As String() = (Online & "").Trim.Split("."c)
            For i As Integer = 0 To Math.Max(l.Length, o.Length) - 1
                Dim a As Long = 0, b As Long = 0
                If i < l.Length Then Long.TryParse(l(i), a)
                If i < o.Length Then Long.TryParse(o(i), b)
                If a <> b Then Return If(b > a, 1, -1)
            Next
            Return 0
        End Function

#End Region

    End Module
End Namespace
