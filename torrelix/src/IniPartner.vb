' Wraps one INI file with a PARTNER section and four string keys, each exposed as a read/write
' property. The constructor stores the file path and then makes sure the folder and file exist
' before any property is used. Every property goes through IniWert, which builds section and key
' names from enum members with ToString and reads or writes the file at the stored path.
Imports System.IO

Public Class IniPartner

    Private m_pfad As String

    Public Sub New(ByVal PartnerIni As String, ByVal Logpath As String)
        tools.Lizenztool.InitializeDLL("")
        ' The log path is set before IniPruefen runs, so any error it logs while creating the
        ' folder or file goes to this path.
        tools.Logger.LogPfadFestlegen(Logpath)
        m_pfad = PartnerIni
        IniPruefen(PartnerIni)
    End Sub

    Public ReadOnly Property DateiPfad() As String
        Get
            Return m_pfad
        End Get
    End Property

    Public ReadOnly Property OrdnerPfad() As String
        Get
            ' GetDirectoryName returns Nothing for a root path, and appending an empty string
            ' turns that into an empty string.
            Return Path.GetDirectoryName(m_pfad) & ""
        End Get
    End Property

    Public Property FIRMA() As String
        Get
            Return IniWert(iniEnum.eGetSetMode.GetMode, iniEnum.iniPartnerHeader.PARTNER, iniEnum.iniPartnerKey.FIRMA, "")
        End Get
        Set(ByVal value As String)
            IniWert(iniEnum.eGetSetMode.SetMode, iniEnum.iniPartnerHeader.PARTNER, iniEnum.iniPartnerKey.FIRMA, value)
        End Set
    End Property

    Public Property MAIL() As String
        Get
            Return IniWert(iniEnum.eGetSetMode.GetMode, iniEnum.iniPartnerHeader.PARTNER, iniEnum.iniPartnerKey.MAIL, "")
        End Get
        Set(ByVal value As String)
            IniWert(iniEnum.eGetSetMode.SetMode, iniEnum.iniPartnerHeader.PARTNER, iniEnum.iniPartnerKey.MAIL, value)
        End Set
    End Property

    Public Property Website() As String
        Get
            Return IniWert(iniEnum.eGetSetMode.GetMode, iniEnum.iniPartnerHeader.PARTNER, iniEnum.iniPartnerKey.www, "")
        End Get
        Set(ByVal value As String)
            IniWert(iniEnum.eGetSetMode.SetMode, iniEnum.iniPartnerHeader.PARTNER, iniEnum.iniPartnerKey.www, value)
        End Set
    End Property

    Public Property ORDERMAIL() As String
        Get
            Return IniWert(iniEnum.eGetSetMode.GetMode, iniEnum.iniPartnerHeader.PARTNER, iniEnum.iniPartnerKey.ORDERMAIL, "")
        End Get
        Set(ByVal value As String)
            IniWert(iniEnum.eGetSetMode.SetMode, iniEnum.iniPartnerHeader.PARTNER, iniEnum.iniPartnerKey.ORDERMAIL, value)
        End Set
    End Property

    ''' <summary>
    ''' Section and key names are the enum member names, so renaming a member such as www changes
    ''' which INI key is read and written. Reads default to an empty string and are trimmed. Writes
    ''' return Nothing, which the setters ignore.
    ''' </summary>
    Private Function IniWert(ByVal mode As iniEnum.eGetSetMode, ByVal header As iniEnum.iniPartnerHeader, ByVal key As iniEnum.iniPartnerKey, Optional ByVal wert As String = "") As String
        Select Case mode
            Case iniEnum.eGetSetMode.GetMode
                Return tools.Utility.INI_Read(header.ToString, key.ToString, String.Empty, m_pfad).Trim
            Case iniEnum.eGetSetMode.SetMode
                tools.Utility.INI_Write(header.ToString, key.ToString, wert, m_pfad)
                Return Nothing
            Case Else
                Return Nothing
        End Select
    End Function

    ''' <summary>
    ''' Logs the error and returns False if the folder or file cannot be created. Returns True if
    ''' the file already exists or was just written, and an existing file is left as it is.
    ''' </summary>
    Private Function IniPruefen(ByVal datei As String) As Boolean
        Dim ordner As String = Path.GetDirectoryName(datei)
        ' A bare file name gives an empty folder string, so Directory.Exists is False and
        ' CreateDirectory throws. That case is logged and returns False.
        If Not Directory.Exists(ordner) Then
            Try
                Directory.CreateDirectory(ordner)
            Catch ex As Exception
                tools.Logger.Logschreiben(ex.ToString)
                Return False
            End Try
        End If
        If Not File.Exists(datei) Then
            Try
                Using sw As New StreamWriter(datei)
                    ' A new file gets the section and key names, one per line, taken from the same
                    ' enums that IniWert uses.
                    sw.WriteLine(iniEnum.iniPartnerHeader.PARTNER.ToString)
                    sw.WriteLine(iniEnum.iniPartnerKey.FIRMA.ToString)
                    sw.WriteLine(iniEnum.iniPartnerKey.MAIL.ToString)
                    sw.WriteLine(iniEnum.iniPartnerKey.www.ToString)
                    sw.WriteLine(iniEnum.iniPartnerKey.ORDERMAIL.ToString)
                End Using
                Return True
            Catch ex As Exception
                tools.Logger.Logschreiben(ex.ToString)
                Return False
            End Try
        Else
            Return True
        End If
    End Function
End Class
