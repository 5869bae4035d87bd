''' <summary>
''' Wraps a SQLite database in which each recipient list is its own table with an ID column and five
''' text columns (Firma, Anrede, Vorname, Nachname, Mobilnummer). The constructor reads an ini file
''' for the database and log paths, then builds the worker and points the logger at the log path.
''' The remaining methods create or drop list tables, read list tables, and insert, update or delete
''' single recipients. Each one works by assigning SQL to the one worker and then running it, and
''' most report failure by logging and returning False.
''' </summary>
Public Class SQLiteArbeit

    ''' <summary>
    ''' One worker serves every method; each command method sets its SqlString and then executes it,
    ''' so that assignment and the execute call that follows must stay together.
    ''' </summary>
    Private SQLiteWorker As SolriVia.SQLiteWorker
    Private DB As String
    Private _log As String
    Private _ini As IniSettings

    ''' <summary>
    ''' The ini file is read first because both the database path for the worker and the log path
    ''' for the logger come from it.
    ''' </summary>
    Public Sub New(ByVal ini As String, ByVal logpfad As String)
        _ini = New IniSettings(ini, logpfad)
        _log = _ini.LogPfad
        SQLiteWorker = New SolriVia.SQLiteWorker(_ini.DBPfad)
        tools.Lizenztool.InitializeDLL("YOUR_LICENSE_KEY")
        Logger.LogPfadFestlegen(_log)
    End Sub

    ''' <summary>
    ''' Builds a table with the ID key column, then five nvarchar(255) columns. If any step fails,
    ''' the table is dropped so no half-built list remains; a list that already existed is never
    ''' dropped. An invalid name or an existing table gives False, because Nothing converts to
    ''' False here.
    ''' </summary>
    Public Function ListeErstellen(ByVal _Name As String) As Boolean
        ' Set only after the table is known not to exist, so the Catch below drops just a table
        ' this call began; a Nothing name fails inside the Try while this is still False and so
        ' drops nothing.
        Dim neu As Boolean = False
        Try

            If ValidTablenName(_Name) = False Then
                Logger.Logschreiben("Es wurde ein ungültiger Tabellenname übergeben: " & _Name)
                Return Nothing
            End If

            If SQLiteWorker.SqliteTableExists(_Name) = False Then
                neu = True
                ' The table is created together with its ID key column; each later step adds one
                ' nvarchar(255) column and, on failure, drops the table and returns False.
                If SQLiteWorker.SqliteTableCreate(_Name, "ID") = False Then
                    Logger.Logschreiben("Fehler in ListeErstellen: Primary Key Spalte konnte für Tabelle " & _Name & " nicht erstellt werden. Tabelle wurde daher wieder gelöscht.")
                    TabelleLoeschen(_Name)
                    Return False
                End If
                If SQLiteWorker.SqliteTableCreateColumn(_Name, iniEnum.Spalten.Firma.ToString, tools.Sql.SQLWorker.SqlDatenTyp.nvarchar, 255) = False Then
                    Logger.Logschreiben("Fehler in ListeErstellen: Spalte Firma konnte für Tabelle " & _Name & " nicht erstellt werden. Tabelle wurde daher wieder gelöscht.")
                    TabelleLoeschen(_Name)
                    Return False
                End If
                If SQLiteWorker.SqliteTableCreateColumn(_Name, iniEnum.Spalten.Anrede.ToString, tools.Sql.SQLWorker.SqlDatenTyp.nvarchar, 255) = False Then
                    Logger.Logschreiben("Fehler in ListeErstellen: Spalte Anrede konnte für Tabelle " & _Name & " nicht erstellt werden. Tabelle wurde daher wieder gelöscht.")
                    TabelleLoeschen(_Name)
                    Return False
                End If
                If SQLiteWorker.SqliteTableCreateColumn(_Name, iniEnum.Spalten.Vorname.ToString, tools.Sql.SQLWorker.SqlDatenTyp.nvarchar, 255) = False Then
                    Logger.Logschreiben("Fehler in ListeErstellen: Spalte Vorname konnte für Tabelle " & _Name & " nicht erstellt werden. Tabelle wurde daher wieder gelöscht.")
                    TabelleLoeschen(_Name)
                    Return False
                End If
                If SQLiteWorker.SqliteTableCreateColumn(_Name, iniEnum.Spalten.Nachname.ToString, tools.Sql.SQLWorker.SqlDatenTyp.nvarchar, 255) = False Then
                    Logger.Logschreiben("Fehler in ListeErstellen: Spalte Nachname konnte für Tabelle " & _Name & " nicht erstellt werden. Tabelle wurde daher wieder gelöscht.")
                    TabelleLoeschen(_Name)
                    Return False
                End If
                If SQLiteWorker.SqliteTableCreateColumn(_Name, iniEnum.Spalten.Mobilnummer.ToString, tools.Sql.SQLWorker.SqlDatenTyp.nvarchar, 255) = False Then
                    Logger.Logschreiben("Fehler in ListeErstellen: Spalte Mobilnummer konnte für Tabelle " & _Name & " nicht erstellt werden. Tabelle wurde daher wieder gelöscht.")
                    TabelleLoeschen(_Name)
                    Return False
                End If
                Logger.Logschreiben("Liste '" & _Name & "' erfolgreich mit Spalten erstellt")
                Return True
            Else
                Logger.Logschreiben("Liste '" & _Name & "' exestiert schon!")
                Return Nothing
            End If

        Catch ex As Exception
            Logger.Logschreiben("Fehler in ListeErstellen: Tablle: " & _Name & " konnte nicht erstellt werden. Vermutlich falsche Zeichen verwendet.")
            If neu Then TabelleLoeschen(_Name)
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Accepts only ASCII letters, digits and underscore, checked character by character; e.g.
    ''' "Kunden_A" passes while "Kunden-A" stops at '-'. An empty string passes because the loop
    ''' never runs, and a failing check returns Nothing, which converts to False.
    ''' </summary>
    Public Function ValidTablenName(ByVal Name As String) As Boolean
        Dim gültigeZeichen As String = "0123456789ABCDEFGHIJKLMNOPQRSTUVWXYZabcdefghijklmnopqrstuvwxyz_"
        For x As Integer = 0 To Name.Length - 1
            If gültigeZeichen.Contains(Name(x)) = False Then
                Return Nothing
            End If
        Next
        Return True
    End Function

    ''' <summary>
    ''' Returns the whole content of the named list as the worker supplies it.
    ''' </summary>
    Public Function dataset(ByVal Liste As String) As DataSet
        Return SQLiteWorker.SqliteDataset(Liste)
    End Function

    ''' <summary>
    ''' The table names from the worker are sorted in place with the default string comparer before
    ''' they are returned.
    ''' </summary>
    Public Function ListenListe() As List(Of String)
        Dim Liste As List(Of String) = SQLiteWorker.SqliteTabellenAlleAuslesen
        Liste.Sort()
        Return Liste
    End Function

    ''' <summary>
    ''' ID is not part of the INSERT, so its value is left to the table definition set up in
    ''' ListeErstellen.
    ''' </summary>
    Public Function EmpfaengerErstellen(ByVal Tabelle As String, ByVal Firma As String, ByVal Anrede As String, ByVal Vorname As String, ByVal Nachname As String, ByVal Mobilnummer As String) As Boolean
        Try
            ' Doubling each apostrophe keeps a value inside its SQL string literal; e.g. O'Neil
            ' becomes 'O''Neil'. The table name is inserted as given, so it must name an existing
            ' list.
            SQLiteWorker.SqlString = "INSERT INTO " & Tabelle & " (Firma, Anrede, Vorname, Nachname, Mobilnummer) VALUES ('" & Replace(Firma, "'", "''") & "', '" & Replace(Anrede, "'", "''") & "', '" & Replace(Vorname, "'", "''") & "', '" & Replace(Nachname, "'", "''") & "', '" & Replace(Mobilnummer, "'", "''") & "');"
            ' The insert result is converted to Integer, and anything below 1 is treated as no row
            ' added.
            If CInt(SQLiteWorker.SqliteInsert) < 1 Then
                Logger.Logschreiben("Fehler beim einfügen des Empfängers mit der Mobilnummer " & Mobilnummer & " in die Liste " & Tabelle)
                Return False
            Else
                Logger.Logschreiben("Empfänger mit der Mobilnummer " & Mobilnummer & " in die Liste " & Tabelle & " eingefügt.")
                Return True
            End If
        Catch ex As Exception
            Logger.Logschreiben("Fehler beim einfügen des Empfängers mit der Mobilnummer " & Mobilnummer & " in die Liste " & Tabelle)
            ' Returning Nothing from a Boolean function gives False, so callers see the same
            ' result as a failed insert.
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Overwrites all five text columns of the row with the given ID; no column is left unchanged.
    ''' </summary>
    Public Function EmpfaengerAendern(ByVal Tabelle As String, ByVal Firma As String, ByVal Anrede As String, ByVal Vorname As String, ByVal Nachname As String, ByVal Mobilnummer As String, ByVal ID As String) As Boolean
        Try
            Dim IdZahl As Long
            ' The ID must parse as Long before it is placed in the WHERE clause; e.g. "12" gives
            ' WHERE ID = 12, while "12a" is logged and returns False. The original string, not
            ' IdZahl, is what goes into the SQL.
            If Long.TryParse(ID, IdZahl) = False Then
                Logger.Logschreiben("Beim Ändern des Empfängers mit der ID " & ID & " ist ein Fehler aufgetreten.")
                Return False
            End If
            SQLiteWorker.SqlString = "UPDATE " & Tabelle & " SET Firma = '" & Replace(Firma, "'", "''") & "', Anrede = '" & Replace(Anrede, "'", "''") & "', Vorname = '" & Replace(Vorname, "'", "''") & "', Nachname = '" & Replace(Nachname, "'", "''") & "', Mobilnummer = '" & Replace(Mobilnummer, "'", "''") & "' WHERE ID = " & ID
            ' Success depends only on the True result of ExecuteCommand, exactly as the worker
            ' reports it.
            If SQLiteWorker.ExecuteCommand = True Then
                Logger.Logschreiben("Empfänger mit der ID " & ID & " wurde geändert.")
                Return True
            Else
                Logger.Logschreiben("Beim Ändern des Empfängers mit der ID " & ID & " ist ein Fehler aufgetreten.")
                Return False
            End If
        Catch ex As Exception
            Logger.Logschreiben("Beim Ändern des Empfängers mit der ID " & ID & " ist ein Fehler aufgetreten.")
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' There is no Try here, so any exception from the worker goes to the caller; inside
    ''' ListeErstellen it lands in that method's Catch.
    ''' </summary>
    Public Function TabelleLoeschen(ByVal Name As String) As Boolean
        SQLiteWorker.SqlString = "DROP TABLE " & Name
        If SQLiteWorker.ExecuteCommand = True Then
            Logger.Logschreiben("Tabelle " & Name & " wurde gelöscht.")
            Return True
        Else
            Logger.Logschreiben("Fehler beim löschen der Tabelle " & Name)
            Return False
        End If
    End Function

    Public Function EmpfaengerLoeschen(ByVal Tabelle As String, ByVal Id As String) As Boolean
        Try
            Dim IdZahl As Long
            ' The same Long check as in EmpfaengerAendern keeps non-numeric text out of the WHERE
            ' clause.
            If Long.TryParse(Id, IdZahl) = False Then
                Logger.Logschreiben("Der Empfänger mit der ID " & Id & " des Empfängers von " & Tabelle & " konnte nicht gelöscht werden.")
                Return False
            End If
            SQLiteWorker.SqlString = "DELETE FROM " & Tabelle & " WHERE ID=" & Id
            If SQLiteWorker.ExecuteCommand = True Then
                Logger.Logschreiben("Empfänger mit der ID " & Id & " des Empfängers von " & Tabelle & " wurde erfolgreich gelöscht.")
                Return True
            Else
                Logger.Logschreiben("Der Empfänger mit der ID " & Id & " des Empfängers von " & Tabelle & " konnte nicht gelöscht werden.")
                ' Nothing converts to False, so a failed delete and a thrown exception give the
                ' caller the same result.
                Return Nothing
            End If
        Catch ex As Exception
            Logger.Logschreiben("Der Empfänger mit der ID " & Id & " des Empfängers von " & Tabelle & " konnte nicht gelöscht werden.")
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Passes the check straight to the worker.
    ''' </summary>
    Public Function TableExists(ByVal tabelle As String) As Boolean
        Return SQLiteWorker.SqliteTableExists(tabelle)
    End Function

End Class
