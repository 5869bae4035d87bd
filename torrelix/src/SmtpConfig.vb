''' <summary>
''' Stores SMTP connection settings (server, user, sender, password) in the SMTP section of an INI
''' file. The constructor initializes the tools library and log path, then makes sure the file and
''' its folder exist, writing a template with empty entries when needed. Each public property reads
''' or writes the file on every access through the private GetSet helpers, so nothing is cached and
''' outside edits show up at once. The password passes through CryptNew on write and DeCryptNew on
''' read, so the file holds only its encrypted form.
''' </summary>
Public Class SmtpConfig

  Private _iniSystemDatei As String
  Private _logpfad As String

  Public Sub New(ByVal IniSystem As String, ByVal Logpath As String)
    tools.Lizenztool.InitializeDLL("YOUR_LICENSE_KEY")
    tools.Logger.LogPfadFestlegen(Logpath)
    _iniSystemDatei = IniSystem
    _logpfad = Logpath
    ' The Boolean result is ignored; if the folder or file cannot be created, the failure is only
    ' logged and construction continues.
    Me.Existingfile(_iniSystemDatei)
  End Sub
  ''' <summary>
  ''' Read or Write Integer Values
  ''' </summary>
  ''' <param name="System_Mode">GetSetMode</param>
  ''' <param name="Header">Header</param>
  ''' <param name="Key">Key</param>
  ''' <param name="SetValue">Wert</param>
  ''' <returns>Integer</returns>
  Private Function GetSetInt(ByVal System_Mode As iniEnum.eGetSetMode, ByVal Header As iniEnum.Header, ByVal Key As iniEnum.SystemKey, Optional ByVal SetValue As Integer = 0) As Integer
    Try
      Select Case System_Mode
        Case iniEnum.eGetSetMode.GetMode
          ' Any text that IsNumeric rejects, such as "abc", yields 0. IsNumeric also accepts "1.5"
          ' and values beyond the Integer range, but Integer.Parse throws on those, and the Catch
          ' logs the error and returns 0.
          Dim tmp As String = tools.Utility.INI_Read(Header.ToString, Key.ToString, "0", _iniSystemDatei)
          If IsNumeric(tmp) = True Then

            Return Integer.Parse(tmp)
          Else
            Select Case tmp.ToLower
              Case ""

            End Select
            Return 0
          End If
        Case iniEnum.eGetSetMode.SetMode
          tools.Utility.INI_Write(Header.ToString, Key.ToString, SetValue.ToString, _iniSystemDatei)
          ' In SetMode the return value carries no meaning; only GetMode results are used.
          Return 0
        Case Else
          Return 0
      End Select

    Catch ex As Exception
      ErrorLogger.Fehler(_logpfad, "SMTPIni:GetSetInt: " & ex.ToString, False)
      Return 0
    End Try
  End Function
  ''' <summary>
  ''' Read or Write String Values
  ''' </summary>
  Private Function GetSetString(ByVal System_Mode As iniEnum.eGetSetMode, ByVal Header As iniEnum.Header, ByVal Key As iniEnum.SystemKey, Optional ByVal SetValue As String = "") As String
    Select Case System_Mode
      Case iniEnum.eGetSetMode.GetMode
        ' Trim drops any whitespace around the value in the file, so callers never receive it.
        Return tools.Utility.INI_Read(Header.ToString, Key.ToString, String.Empty, _iniSystemDatei).Trim
      Case iniEnum.eGetSetMode.SetMode
        tools.Utility.INI_Write(Header.ToString, Key.ToString, SetValue, _iniSystemDatei)
        ' Property setters discard this Nothing.
        Return Nothing
      Case Else
        Return Nothing
    End Select
  End Function
  ''' <summary>
  ''' Read or Write Boolean Values
  ''' </summary>
  Private Function GetSetBool(ByVal System_Mode As iniEnum.eGetSetMode, ByVal Header As iniEnum.Header, ByVal Key As iniEnum.SystemKey, Optional ByVal SetValue As Boolean = False) As Boolean
    Select Case System_Mode
      Case iniEnum.eGetSetMode.GetMode
        ' Lowercasing lets "True", as written by SetValue.ToString, match the "true" case below,
        ' so written values read back correctly. Any unrecognized text, such as "yes", reads as
        ' False.
        Dim tmp As String = tools.Utility.INI_Read(Header.ToString, Key.ToString, "false", _iniSystemDatei).ToLower
        Select Case tmp
          Case ""
            Return False
          Case "false"
            Return False
          Case "true"
            Return True
          Case "0"
            Return False
          Case "1"
            Return True
          Case Else
            Return False
        End Select
      Case iniEnum.eGetSetMode.SetMode
        tools.Utility.INI_Write(Header.ToString, Key.ToString, SetValue.ToString, _iniSystemDatei)
        Return False
      Case Else
        Return False
    End Select
  End Function

  Private Function GetSetStringCrypted(ByVal System_Mode As iniEnum.eGetSetMode, ByVal Header As iniEnum.Header, ByVal Key As iniEnum.SystemKey, Optional ByVal SetValue As String = "") As String
    Select Case System_Mode
      Case iniEnum.eGetSetMode.GetMode
        ' The entry is trimmed before decryption and is expected to hold CryptNew output as
        ' written by the SetMode branch below.
        Return tools.Utility.DeCryptNew(tools.Utility.INI_Read(Header.ToString, Key.ToString, String.Empty, _iniSystemDatei).Trim)
      Case iniEnum.eGetSetMode.SetMode
        tools.Utility.INI_Write(Header.ToString, Key.ToString, tools.Utility.CryptNew(SetValue), _iniSystemDatei)
        Return Nothing
      Case Else
        Return Nothing
    End Select
  End Function

  ' Allgemeine Einstellungen
  Public Property Server() As String
    Get
      Return GetSetString(iniEnum.eGetSetMode.GetMode, iniEnum.Header.SMTP, iniEnum.SystemKey.SmtpServer)
    End Get
    Set(ByVal value As String)
      GetSetString(iniEnum.eGetSetMode.SetMode, iniEnum.Header.SMTP, iniEnum.SystemKey.SmtpServer, value)
    End Set
  End Property
  Public Property User() As String
    Get
      Return GetSetString(iniEnum.eGetSetMode.GetMode, iniEnum.Header.SMTP, iniEnum.SystemKey.SmtpUser)
    End Get
    Set(ByVal value As String)
      GetSetString(iniEnum.eGetSetMode.SetMode, iniEnum.Header.SMTP, iniEnum.SystemKey.SmtpUser, value)
    End Set
  End Property
  Public Property Absender() As String
    Get
      Return GetSetString(iniEnum.eGetSetMode.GetMode, iniEnum.Header.SMTP, iniEnum.SystemKey.SmtpAbsender)
    End Get
    Set(ByVal value As String)
      GetSetString(iniEnum.eGetSetMode.SetMode, iniEnum.Header.SMTP, iniEnum.SystemKey.SmtpAbsender, value)
    End Set
  End Property
  ''' <summary>
  ''' Unlike the other properties, the password goes through the crypted helper, so setting it here
  ''' never puts plain text into the INI file.
  ''' </summary>
  Public Property Passwort() As String
    Get
      Return GetSetStringCrypted(iniEnum.eGetSetMode.GetMode, iniEnum.Header.SMTP, iniEnum.SystemKey.SmtpPasswort)
    End Get
    Set(ByVal value As String)
      GetSetStringCrypted(iniEnum.eGetSetMode.SetMode, iniEnum.Header.SMTP, iniEnum.SystemKey.SmtpPasswort, value)
    End Set
  End Property


  Private Function Existingfile(ByVal Dateipfad As String) As Boolean

    ' The folder is created first because StreamWriter cannot create a file in a missing
    ' directory.
    Dim tmpVerzeichnis As String = System.IO.Path.GetDirectoryName(Dateipfad)
    If Not System.IO.Directory.Exists(tmpVerzeichnis) Then
      Try
        System.IO.Directory.CreateDirectory(tmpVerzeichnis)
      Catch ex As Exception
        tools.Logger.Logschreiben("Verzeichnis wird nenerzeugt: " & ex.ToString)
        Return False
      End Try
    End If

    ' An existing file is left untouched, so saved settings survive each new SmtpConfig.
    If Not System.IO.File.Exists(Dateipfad) Then
      ' Header schreiben

      Try
        Using sw As New IO.StreamWriter(Dateipfad)
          ' Keys are written with the same enum ToString names that INI_Read and INI_Write use, so
          ' later reads and writes hit these entries. The first line starts with a semicolon,
          ' which INI files treat as a comment.
          sw.WriteLine("; " & iniEnum.Header.SMTP.ToString & " Einstellungen")
          sw.WriteLine("[" & iniEnum.Header.SMTP.ToString & "]")
          sw.WriteLine(iniEnum.SystemKey.SmtpServer.ToString & "=")
          sw.WriteLine(iniEnum.SystemKey.SmtpUser.ToString & "=")
          sw.WriteLine(iniEnum.SystemKey.SmtpPasswort.ToString & "=")
          sw.WriteLine(iniEnum.SystemKey.SmtpAbsender.ToString & "=")
        End Using
        ' True is returned both on fresh creation and, below, when the file already existed.
        Return True
      Catch ex As Exception
        tools.Logger.Logschreiben("Datei konnte nicht erzeugt werden: " & ex.ToString)
        Return False
      End Try
    End If
    Return True

  End Function


End Class
