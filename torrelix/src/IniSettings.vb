' Keeps application settings in an INI file and exposes each entry as a typed property. Every
' property goes through one of four private helpers: Rdr_int, Rdr_str, Rdr_bool and
' Rdr_String_Crypted. Each helper takes a get/set mode, a section from Header and a key from
' SystemKey, then calls Utility.INI_Read or INI_Write on the file in _DateiPfad. No value is
' cached, so each get rereads the file and each set writes it at once. The constructor runs
' CreateIni, which writes a skeleton file or, for an existing file, creates the data directory
' named by VerzeichnisPfad, whose value the path properties extend with fixed names.
Imports torrelix.iniEnum
Imports System.IO
Imports tools
Public Class IniSettings
    ''' <summary>
    ''' Full path of the INI file. Every helper reads and writes only this file; it is set once in
    ''' the constructor and not changed afterwards.
    ''' </summary>
    Private _DateiPfad As String

    ''' <summary>
    '''   Konstruktor
    ''' </summary>
    ''' <param name="IniSystem">System-ini</param>
    ''' <param name="Logpath">Logdateipfad</param>

    Public Sub New(ByVal IniSystem As String, ByVal Logpath As String)
        Lizenztool.InitializeDLL("tools")
        'Setzt den Pfadspeicher für die Logdatei
        Logger.LogPfadFestlegen(Logpath)
        ' The path must be set before CreateIni runs, because every reader and writer, including
        ' the VerzeichnisPfad read inside CreateIni, goes through _DateiPfad.
        _DateiPfad = IniSystem
        ' The Boolean result of CreateIni is not used here, so creation failures show up only in
        ' the log written by Logger.
        CreateIni(_DateiPfad)
    End Sub

#Region "Allgemeine Reader"

    ''' <summary>
    '''   Methode zum Lesen und schreiben von int-Values
    ''' </summary>
    ''' <param name="mode">Get- or Set-Mode</param>
    ''' <param name="header">Header des Ini-Eintrags</param>
    ''' <param name="key">Key des Ini-Eintrags</param>
    ''' <param name="wert">Wert, der im Set-Mode geschrieben wird</param>
    ''' <returns>gewünschte integer-Value</returns>
    Private Function Rdr_int(ByVal mode As eGetSetMode, ByVal header As Header, _
                             ByVal key As SystemKey, Optional ByVal wert As Integer = 0) As Integer
        ' Any exception in either mode is logged through ErrorLogger and turned into 0. For
        ' example, "99999999999" passes IsNumeric but makes Integer.Parse overflow.
        Try
            Select Case mode
                Case eGetSetMode.GetMode
                    ' eMustExist is the fallback INI_Read gets for an absent key. Unless that
                    ' fallback is numeric, a missing key ends up as 0 below.
                    Dim tmp As String = Utility.INI_Read(header.ToString, key.ToString, eMustExist, _DateiPfad)
                    If IsNumeric(tmp) Then
                        Return Integer.Parse(tmp)
                    Else
                        ' Both branches return 0, so empty text and any non-numeric text such as
                        ' "abc" read as 0. A stored 0 and an unreadable value cannot be told apart
                        ' by the caller.
                        Select Case tmp.ToLower
                            Case ""
                                Return 0
                            Case Else
                                Return 0
                        End Select
                    End If
                Case eGetSetMode.SetMode
                    ' Set mode writes the integer's decimal text and returns 0, which the property
                    ' setters ignore.
                    Utility.INI_Write(header.ToString, key.ToString, wert.ToString, _DateiPfad)
                    Return 0
                Case Else
                    Return 0
            End Select
        Catch ex As Exception
            ' LogPfad itself reads the INI and may write VerzeichnisPfad, so logging an error here
            ' touches the same file again.
            ErrorLogger.Fehler(LogPfad, "Methode: Rdr_int; Fehler: " & ex.ToString, False)
            Return 0
        End Try
    End Function

    ''' <summary>
    '''   Methode zum Lesen und schreiben von string-Values
    ''' </summary>
    ''' <param name="mode">Get- or Set-Mode</param>
    ''' <param name="header">Header des Ini-Eintrags</param>
    ''' <param name="key">Key des Ini-Eintrags</param>
    ''' <param name="wert">Wert, der im Set-Mode geschrieben wird</param>
    ''' <returns>gewünschte string-Value</returns>
    Private Function Rdr_str(ByVal mode As eGetSetMode, ByVal header As Header, _
                             ByVal key As SystemKey, Optional ByVal wert As String = "") As String
        Select Case mode
            Case eGetSetMode.GetMode
                ' A missing key reads as empty text. Trim removes surrounding spaces, so a stored
                ' "  abc " comes back as "abc".
                Return Utility.INI_Read(header.ToString, key.ToString, "", _DateiPfad).Trim
            Case eGetSetMode.SetMode
                ' The value is written exactly as given, without trimming; only the next get trims
                ' it.
                Utility.INI_Write(header.ToString, key.ToString, wert, _DateiPfad)
                Return vbNullString
            Case Else
                Return vbNullString
        End Select
    End Function

    ''' <summary>
    '''   Methode zum Lesen und schreiben von bool-Values
    ''' </summary>
    ''' <param name="mode">Get- or Set-Mode</param>
    ''' <param name="header">Header des Ini-Eintrags</param>
    ''' <param name="key">Key des Ini-Eintrags</param>
    ''' <param name="wert">Wert, der im Set-Mode geschrieben wird</param>
    ''' <returns>gewünschte bool-Value</returns>
    Private Function Rdr_bool(ByVal mode As eGetSetMode, ByVal header As Header, _
                              ByVal key As SystemKey, Optional ByVal wert As Boolean = False) As Boolean
        Select Case mode
            Case eGetSetMode.GetMode
                ' After ToLower, only "true" or "1" give True, so "TRUE" reads as True. "yes",
                ' "0", empty text, the default "false" and the eMustExist text all give False.
                Select Case Utility.INI_Read(header.ToString, key.ToString, "false", _DateiPfad).ToLower
                    Case Is = ""
                        Return False
                    Case Is = "false"
                        Return False
                    Case Is = "true"
                        Return True
                    Case Is = eMustExist
                        Return False
                    Case Is = "1"
                        Return True
                    Case Else
                        Return False
                End Select
            Case eGetSetMode.SetMode
                ' Boolean.ToString writes "True" or "False", and the get path accepts both after
                ' ToLower.
                Utility.INI_Write(header.ToString, key.ToString, wert.ToString, _DateiPfad)
                Return False
            Case Else
                Return False
        End Select
    End Function

    ''' <summary>
    ''' Follows the same get/set pattern as Rdr_str, but passes the value through Utility.CryptNew
    ''' on write and Utility.DeCryptNew on read. The INI entry therefore holds what CryptNew
    ''' returns, not the text given to the setter.
    ''' </summary>
    Private Function Rdr_String_Crypted(ByVal mode As eGetSetMode, ByVal header As Header, _
                                        ByVal key As SystemKey, Optional ByVal wert As String = "") As String
        Select Case mode
            Case eGetSetMode.GetMode
                ' The raw entry is trimmed before decryption, and for a missing key DeCryptNew
                ' receives empty text.
                Return Utility.DeCryptNew(Utility.INI_Read(header.ToString, key.ToString, "", _DateiPfad).Trim)
            Case eGetSetMode.SetMode
                Utility.INI_Write(header.ToString, key.ToString, Utility.CryptNew(wert), _DateiPfad)
                Return vbNullString
            Case Else
                Return vbNullString
        End Select
    End Function

#End Region

#Region "Standard-Ini-Inhalt"

    ''' <summary>
    ''' Makes sure the data directory ends with a backslash, writing the corrected value back to the
    ''' INI if needed, then appends the database file name. A stored "D:\data" becomes "D:\data\" in
    ''' the file, and "D:\data\sms-ware.db2" is returned.
    ''' </summary>
    Public ReadOnly Property DBPfad() As String
        Get
            If Not VerzeichnisPfad.EndsWith("\") Then
                VerzeichnisPfad &= "\"
            End If
            ' Reads the key again after the possible write, so the appended name always follows a
            ' backslash.
            Return Rdr_str(eGetSetMode.GetMode, Header.System, SystemKey.VerzeichnisPfad) & "sms-ware.db2"
        End Get
    End Property
    ''' <summary>
    ''' The log folder "log\" in the data folder, ending with a backslash.
    ''' </summary>
    Public ReadOnly Property LogPfad() As String
        Get
            ' An empty VerzeichnisPfad does not end with a backslash, so "\" is stored and this
            ' returns "\log\".
            If Not VerzeichnisPfad.EndsWith("\") Then
                VerzeichnisPfad &= "\"
            End If
            Return Rdr_str(eGetSetMode.GetMode, Header.System, SystemKey.VerzeichnisPfad) & "log\"
        End Get
    End Property
    ''' <summary>
    ''' Same pattern as DBPfad, ending in LastUpdate.xml in the data directory.
    ''' </summary>
    Public ReadOnly Property XmlPath() As String
        Get
            If Not VerzeichnisPfad.EndsWith("\") Then
                VerzeichnisPfad &= "\"
            End If
            Return Rdr_str(eGetSetMode.GetMode, Header.System, SystemKey.VerzeichnisPfad) & "LastUpdate.xml"
        End Get
    End Property

    Public Property User() As String
        Get
            Return Rdr_str(eGetSetMode.GetMode, Header.System, SystemKey.User)
        End Get
        Set(ByVal value As String)
            Rdr_str(eGetSetMode.SetMode, Header.System, SystemKey.User, value)
        End Set
    End Property
    ''' <summary>
    ''' Stored through Rdr_String_Crypted, so the getter returns the decrypted text and the setter
    ''' writes the encrypted form.
    ''' </summary>
    Public Property Password() As String
        Get
            Return Rdr_String_Crypted(eGetSetMode.GetMode, Header.System, SystemKey.Password)
        End Get
        Set(ByVal value As String)
            Rdr_String_Crypted(eGetSetMode.SetMode, Header.System, SystemKey.Password, value)
        End Set
    End Property
    ''' <summary>
    ''' Reads True only for "true" or "1" in the file. A freshly created INI holds an empty entry
    ''' here, which reads as False.
    ''' </summary>
    Public Property SavePassword() As Boolean
        Get
            Return Rdr_bool(eGetSetMode.GetMode, Header.System, SystemKey.SavePassword)
        End Get
        Set(ByVal value As Boolean)
            Rdr_bool(eGetSetMode.SetMode, Header.System, SystemKey.SavePassword, value)
        End Set
    End Property
    Public Property ProxyServer() As String
        Get
            Return Rdr_str(eGetSetMode.GetMode, Header.Proxy, SystemKey.ProxyServer)
        End Get
        Set(ByVal value As String)
            Rdr_str(eGetSetMode.SetMode, Header.Proxy, SystemKey.ProxyServer, value)
        End Set
    End Property
    ''' <summary>
    ''' A missing, empty or non-numeric port reads as 0, and so does any read error caught in
    ''' Rdr_int.
    ''' </summary>
    Public Property ProxyPort() As Integer
        Get
            Return Rdr_int(eGetSetMode.GetMode, Header.Proxy, SystemKey.ProxyPort)
        End Get
        Set(ByVal value As Integer)
            Rdr_int(eGetSetMode.SetMode, Header.Proxy, SystemKey.ProxyPort, value)
        End Set
    End Property
    Public Property ProxyUser() As String
        Get
            Return Rdr_str(eGetSetMode.GetMode, Header.Proxy, SystemKey.ProxyUser)
        End Get
        Set(ByVal value As String)
            Rdr_str(eGetSetMode.SetMode, Header.Proxy, SystemKey.ProxyUser, value)
        End Set
    End Property
    ''' <summary>
    ''' Encrypted in the same way as Password, under the Proxy section instead of System.
    ''' </summary>
    Public Property ProxyPw() As String
        Get
            Return Rdr_String_Crypted(eGetSetMode.GetMode, Header.Proxy, SystemKey.ProxyPw)
        End Get
        Set(ByVal value As String)
            Rdr_String_Crypted(eGetSetMode.SetMode, Header.Proxy, SystemKey.ProxyPw, value)
        End Set
    End Property
    Public Property ProxyIndividuel() As Boolean
        Get
            Return Rdr_bool(eGetSetMode.GetMode, Header.Proxy, SystemKey.ProxyIndividuel)
        End Get
        Set(ByVal value As Boolean)
            Rdr_bool(eGetSetMode.SetMode, Header.Proxy, SystemKey.ProxyIndividuel, value)
        End Set
    End Property
    Public Property ProxyDefault() As Boolean
        Get
            Return Rdr_bool(eGetSetMode.GetMode, Header.Proxy, SystemKey.ProxyDefault)
        End Get
        Set(ByVal value As Boolean)
            Rdr_bool(eGetSetMode.SetMode, Header.Proxy, SystemKey.ProxyDefault, value)
        End Set
    End Property

    Public Property Absender1() As String
        Get
            Return Rdr_str(eGetSetMode.GetMode, Header.Absender, SystemKey.Absender1)
        End Get
        Set(ByVal value As String)
            Rdr_str(eGetSetMode.SetMode, Header.Absender, SystemKey.Absender1, value)
        End Set
    End Property
    Public Property Absender2() As String
        Get
            Return Rdr_str(eGetSetMode.GetMode, Header.Absender, SystemKey.Absender2)
        End Get
        Set(ByVal value As String)
            Rdr_str(eGetSetMode.SetMode, Header.Absender, SystemKey.Absender2, value)
        End Set
    End Property
    Public Property Absender3() As String
        Get
            Return Rdr_str(eGetSetMode.GetMode, Header.Absender, SystemKey.Absender3)
        End Get
        Set(ByVal value As String)
            Rdr_str(eGetSetMode.SetMode, Header.Absender, SystemKey.Absender3, value)
        End Set
    End Property
    ''' <summary>
    ''' Kept under the System section even though its neighbours here belong to Absender; CreateIni
    ''' writes it there too.
    ''' </summary>
    Public Property KdMailAdr() As String
        Get
            Return Rdr_str(eGetSetMode.GetMode, Header.System, SystemKey.KdMailAdr)
        End Get
        Set(ByVal value As String)
            Rdr_str(eGetSetMode.SetMode, Header.System, SystemKey.KdMailAdr, value)
        End Set
    End Property
    Public Property AbsenderAktiv() As Boolean
        Get
            Return Rdr_bool(eGetSetMode.GetMode, Header.Absender, SystemKey.AbsenderAktiv)
        End Get
        Set(ByVal value As Boolean)
            Rdr_bool(eGetSetMode.SetMode, Header.Absender, SystemKey.AbsenderAktiv, value)
        End Set
    End Property
    ''' <summary>
    ''' An empty entry from a fresh INI reads as 0 through Rdr_int.
    ''' </summary>
    Public Property AusgewaehlterAbsender() As Integer
        Get
            Return Rdr_int(eGetSetMode.GetMode, Header.Absender, SystemKey.AusgewaehlterAbsender)
        End Get
        Set(ByVal value As Integer)
            Rdr_int(eGetSetMode.SetMode, Header.Absender, SystemKey.AusgewaehlterAbsender, value)
        End Set
    End Property
    ''' <summary>
    ''' Holds the raw data directory as stored. The path properties add a trailing backslash through
    ''' this setter, while CreateIni strips it, so the stored form depends on which ran last.
    ''' </summary>
    Public Property VerzeichnisPfad() As String
        Get
            Return Rdr_str(eGetSetMode.GetMode, Header.System, SystemKey.VerzeichnisPfad)
        End Get
        Set(ByVal value As String)
            Rdr_str(eGetSetMode.SetMode, Header.System, SystemKey.VerzeichnisPfad, value)
        End Set
    End Property

    ''' <summary>
    ''' Like the other path properties, this may rewrite VerzeichnisPfad in the INI as a side effect
    ''' of reading it.
    ''' </summary>
    Public ReadOnly Property LizenzPfad() As String
        Get
            ' Appends offlineData.lzd to the backslash-terminated data directory, rewriting the
            ' INI first if the backslash was missing.
            If Not VerzeichnisPfad.EndsWith("\") Then
                VerzeichnisPfad &= "\"
            End If
            Return Rdr_str(eGetSetMode.GetMode, Header.System, SystemKey.VerzeichnisPfad) & "offlineData.lzd"
        End Get
    End Property

    ''' <summary>
    '''   Gibt den Ini-FullPfad zurück
    ''' </summary>
    Public ReadOnly Property DateiPfad() As String
        Get
            Return _DateiPfad
        End Get
    End Property

#End Region

#Region "Funktionen"

    ''' <summary>
    ''' Returns True when a new INI was written, or when the existing INI's data directory exists or
    ''' could be made. It returns False after logging any failure to create the folder, the file or
    ''' the data directory.
    ''' </summary>
    Private Function CreateIni(ByVal _TmpDateiPfad As String) As Boolean
        ' For a bare file name GetDirectoryName gives empty text, so Directory.Exists is false,
        ' CreateDirectory throws, and the method logs and returns False.
        Dim strDirectory As String = Path.GetDirectoryName(_TmpDateiPfad) 'ordner path
        If Not Directory.Exists(strDirectory) Then 'ordner existiert nicht
            Try
                Directory.CreateDirectory(strDirectory) 'ordner wird erstellt
            Catch ex As Exception
                Logger.Logschreiben("Fehler bei der Erstellung des Ini-Pfades" & ex.ToString)
                Return False
            End Try
        End If

        If Not File.Exists(_TmpDateiPfad) Then 'ini_file existiert nicht
            Try 'versuch zu erstellen...
                ' StreamWriter creates the file and writes the System, Proxy and Absender sections
                ' with every key the properties use and an empty value. Later reads therefore find
                ' each key and get empty text, 0 or False.
                Using w As New StreamWriter(_TmpDateiPfad)
                    w.WriteLine("[" & Header.System.ToString & "]")
                    w.WriteLine(SystemKey.VerzeichnisPfad.ToString & "=")
                    w.WriteLine(SystemKey.User.ToString & "=")
                    w.WriteLine(SystemKey.Password.ToString & "=")
                    w.WriteLine(SystemKey.SavePassword.ToString & "=")
                    w.WriteLine(SystemKey.KdMailAdr.ToString & "=")
                    w.WriteLine("[" & Header.Proxy.ToString & "]")
                    w.WriteLine(SystemKey.ProxyServer.ToString & "=")
                    w.WriteLine(SystemKey.ProxyPort.ToString & "=")
                    w.WriteLine(SystemKey.ProxyUser.ToString & "=")
                    w.WriteLine(SystemKey.ProxyPw.ToString & "=")
                    w.WriteLine(SystemKey.ProxyIndividuel.ToString & "=")
                    w.WriteLine(SystemKey.ProxyDefault.ToString & "=")
                    w.WriteLine("[" & Header.Absender.ToString & "]")
                    w.WriteLine(SystemKey.AbsenderAktiv.ToString & "=")
                    w.WriteLine(SystemKey.Absender1.ToString & "=")
                    w.WriteLine(SystemKey.Absender2.ToString & "=")
                    w.WriteLine(SystemKey.Absender3.ToString & "=")
                    w.WriteLine(SystemKey.AusgewaehlterAbsender.ToString & "=")
                End Using
                ' Returns without touching the data directory, because VerzeichnisPfad is still
                ' empty in the new file. The directory is only made on a later run that finds the
                ' file existing.
                Return True
            Catch ex As Exception
                Logger.Logschreiben("Fehler bei der Erstellung der Ini" & ex.ToString)
                Return False
            End Try
        Else 'ini_file existiert
            ' Removes the trailing backslash and writes the result back to the INI, so "D:\data\"
            ' is stored as "D:\data" until a path property adds the backslash again.
            If VerzeichnisPfad.EndsWith("\") Then
                VerzeichnisPfad = VerzeichnisPfad.Substring(0, VerzeichnisPfad.Length - 1)
            End If
            ' An empty VerzeichnisPfad does not exist as a directory, so CreateDirectory throws,
            ' and the method logs the error and returns False.
            If Not Directory.Exists(VerzeichnisPfad) Then 'das Verzeichnis existiert noch nicht
                Try
                    Directory.CreateDirectory(VerzeichnisPfad) 'versuch zu erstellen, falls verzeichnis in Ini-Datei gelöscht wurde
                Catch ex As Exception
                    Logger.Logschreiben("Fehler bei der Erstellung des Benutzer-Verzeichnisses")
                    Return False
                End Try
            End If
            ' Reached when the data directory already existed or was just created.
            Return True
        End If
    End Function

#End Region

End Class
