Imports System.Data.SQLite
Imports System.IO
Imports tools
Imports tools.Sql

''' <summary>
''' Each public call opens the one shared connection, runs its statement and closes the connection
''' again. Table and column names are put into the SQL text unquoted, so they must be plain SQLite
''' identifiers.
''' </summary>
Public Class SQLiteWorker
    Private Enum Connstatus
        open = 0
        close = 1
    End Enum

    Dim ConnectionString As String
    Private _Datenbank As String
    Private Conn As SQLiteConnection
    Private _Passwort As String
    Private _Changes As Integer
    Private _SqlString As String

    ''' <summary>
    ''' Konstruktor für SqliteWorker- Klasse. Prüft ob eine gegebene Datenbank existiert. Falls nicht,
    ''' wird diese angelegt.
    ''' </summary>
    ''' <param name="Datenbank">gibt den Ort sowie die Datenbank selbst an.</param>
    ''' <param name="Passwort">Sollte eine angelegte Datenbank Passwortgeschützt sein, kann das Passwort per 
    ''' Initialisierung der Klasse gesetzt werden.</param>
    ''' <remarks></remarks>
    Public Sub New(ByVal Datenbank As String, Optional ByVal Passwort As String = "")
        _Datenbank = Datenbank
        Try
            If Not File.Exists(Datenbank) Then

                ' CreateFile writes an empty file. The password step below runs only on such a new
                ' file.
                SQLiteConnection.CreateFile(Datenbank)
                ConnectionString = "Data Source=" & Datenbank
                Conn = New SQLiteConnection(ConnectionString)

                'Wenn eine Datenbank neu erzeugt wird kann bei Bedarf ein Passwort gesetzt werden.
                If Not Passwort Is String.Empty Then
                    ConnectionString = "Data Source=" & Datenbank
                    Conn = New SQLiteConnection(ConnectionString)
                    ' PWCheck False keeps ConnState from calling SetPassword on the fresh file,
                    ' which has no password yet. ChangePassword then sets the first one.
                    Me.ConnState(Connstatus.open, False)
                    Conn.ChangePassword(Passwort)
                    ConnState(Connstatus.close) 'Ohne Close hat sonst Change noch eine Lock auf die Datei
                End If

            Else
                ConnectionString = "Data Source=" & Datenbank
                Conn = New SQLiteConnection(ConnectionString)
            End If


            ' The passed password is kept only when the check reports 1. For 0 and -1 it is
            ' cleared, so later opens skip SetPassword.
            If EncryptionCheck() = 1 Then
                _Passwort = Passwort
            Else
                _Passwort = String.Empty
            End If

        Catch ex As SQLiteException
            ' Errors are shown in a message box and not rethrown. If CreateFile or the connection
            ' setup fails, Conn stays Nothing.
            MsgBox(ex.ToString)
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try

    End Sub

    ''' <summary>
    ''' Gibt den Namen der Datenbank zurück.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property DbName() As String
        Get
            Return _Datenbank
        End Get
    End Property

    ''' <summary>
    ''' Setzt den auszuführenden SQL-String oder gibt ihn zurück.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property SqlString() As String
        Get
            Return _SqlString
        End Get
        Set(ByVal value As String)
            _SqlString = value
        End Set
    End Property

    ''' <summary>
    ''' Setzt je nach vorherigem Status den gegenteiligen Status ein.
    ''' </summary>
    ''' <remarks>Haelt so die Verbindung dicht, wenn nicht benutzt.</remarks>
    Private Function ConnState(ByVal Status As Connstatus, Optional ByVal PWCheck As Boolean = True) As Boolean
        Try
            If Status = Connstatus.open Then
                Select Case Conn.State
                    Case ConnectionState.Broken
                        Conn.Close()
                        ' The retry passes no PWCheck, so it runs with the default True and sets
                        ' the stored password even when the caller passed False.
                        ConnState(Status)
                    Case ConnectionState.Closed
                        If PWCheck = True AndAlso _Passwort IsNot String.Empty Then
                            ' SetPassword only affects the next Open, so it has to come before it.
                            Conn.SetPassword(_Passwort)
                            Conn.Open()
                        Else
                            Conn.Open()
                        End If
                    Case ConnectionState.Connecting
                        ' This is a busy wait with no timeout. After it, the recursive call
                        ' handles the new state.
                        Do Until Conn.State <> ConnectionState.Connecting
                            'Warte bis Verbindung da ist
                        Loop
                        ConnState(Status)
                    Case ConnectionState.Open
                        'Bereits geöffnet
                End Select
            Else
                Select Case Conn.State
                    ' A broken connection is only closed here, never reopened.
                    Case ConnectionState.Broken
                        Conn.Close()
                    Case ConnectionState.Closed
                        'Bereits geschlossen
                    Case ConnectionState.Connecting
                        Do Until Conn.State <> ConnectionState.Connecting
                            'Warte bis Verbindung da ist
                        Loop
                        ConnState(Status)
                    Case ConnectionState.Open
                        Conn.Close()
                End Select
            End If
            ' True only means that no exception occurred. The connection state is not checked
            ' again after the Select.
            Return True
        Catch ex As Exception
            MsgBox(ex.ToString)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Führt alle Abfragen einer Instanz aus: UPDATE,INSERT, DELETE
    ''' </summary>
    ''' <remarks></remarks>
    Public Function ExecuteCommand() As Boolean
        Try
            If ConnState(Connstatus.open) Then
                Using Com As New SQLiteCommand(Me.SqlString, Conn)

                    Com.ExecuteNonQuery()

                End Using

                ' Changes is read before the close so that it still reports the statement just
                ' run. The count stays in _Changes for SqliteUpdate.
                _Changes = Conn.Changes
                ConnState(Connstatus.close)
                Return True
            Else
                ConnState(Connstatus.close)
                Return False
            End If
        Catch ex As Exception
            ConnState(Connstatus.close)
            Return False
        End Try
    End Function
    ''' <summary>
    '''     Setzt das verwendete Passwort der DB.
    ''' </summary>
    ''' <value></value>
    ''' <remarks></remarks>
    Public WriteOnly Property Passwort() As String
        Set(ByVal value As String)
            ' The password takes effect at the next Open of a closed connection, through
            ' SetPassword.
            _Passwort = value
        End Set
    End Property

    Public WriteOnly Property SqliteServerConnection() As SQLiteConnection
        Set(ByVal value As SQLiteConnection)
            ' Every later call opens and closes this connection. _Passwort is not changed, so it
            ' must match the new file.
            Conn = value
        End Set
    End Property

    ''' <summary>
    ''' Das Verbindungsobjekt kann weiter verwendet werden.
    ''' </summary>
    ''' <value>Objekt kann selber weiter bearbeitet werden.</value>
    ''' <returns>Das Verbindungsobjekt</returns>
    ''' <remarks></remarks>
    Public ReadOnly Property SqliteServerConnectionObject() As SQLiteConnection
        Get
            ' Between calls this connection is normally closed, since each method closes it when
            ' done.
            Return Conn
        End Get
    End Property
    ''' <summary>
    ''' Schnittstelle zum Aufruf der DB-Funktionen 
    ''' </summary>
    ''' <value>dataset</value>
    ''' <returns>Gibt die übergebene STL mit Werten gefüllt zurück.</returns>
    ''' <remarks></remarks>
    Public ReadOnly Property SqliteDataset(Optional ByVal TabellenName As String = "Tabelle") As DataSet
        Get
            Return fSqliteDataset(TabellenName)
        End Get
    End Property

    ''' <summary>
    ''' Reading this property creates the table. Like the other Sqlite properties, it does its work
    ''' on every read, so reading it twice runs the statement twice.
    ''' </summary>
    Public ReadOnly Property SqliteTableCreate(ByVal TableName As String, Optional ByVal KeyName As String = "ID") As Boolean
        Get
            Return fSqliteTableCreate(TableName, KeyName)
        End Get
    End Property

    Public ReadOnly Property SqliteTableCreateColumn(ByVal TabellenName As String, ByVal SpaltenName As String, ByVal DatenTyp As SQLWorker.SqlDatenTyp, Optional ByVal FeldLaenge As Integer = 1) As Boolean
        Get
            Return fSqliteTableCreateColumn(TabellenName, SpaltenName, DatenTyp, FeldLaenge)
        End Get
    End Property

    Public ReadOnly Property SqliteColumnExist(ByVal TabellenName As String, ByVal SpaltenName As String) As Boolean
        Get
            Return fSqliteColumnExist(TabellenName, SpaltenName)
        End Get
    End Property

    Public ReadOnly Property SqliteTableExists(ByVal TabellenName As String) As Boolean
        Get
            Return fSqliteTableExists(TabellenName)
        End Get
    End Property

    ''' <summary>
    ''' This returns the integer from fSqliteInsert, boxed as Object.
    ''' </summary>
    Public ReadOnly Property SqliteInsert() As Object
        Get
            Return fSqliteInsert()
        End Get
    End Property

    Public ReadOnly Property SqliteDelete() As Integer
        Get
            Return fSqliteDelete()
        End Get
    End Property

    ''' <summary>
    ''' Prüft ob es eine Datenbank mit der angegebenen DB gibt
    ''' </summary>
    ''' <value>Variablename der Datenbank</value>
    ''' <returns>True wenn es diese DB gibt, sonst false</returns>
    ''' <remarks></remarks>
    Public ReadOnly Property SqliteDatenbankExists(ByVal Datenbank As String) As Boolean
        Get
            Return fSqliteDatenbankExists(Datenbank)
        End Get
    End Property

#Region "funktion"

    ''' <summary>
    ''' Legt mit angegeben Variablen eine Tabelle an
    ''' (nur mit einem primary key & autoincrement) Vorgegeben int.
    ''' </summary>
    ''' <param name="TableName">Name der anzulegenden Tabelle</param>
    ''' <param name="KeyName">Key der anzulegenden Tabelle</param>
    ''' <returns>true Anlegen erfolgreich. false- Anlegen gescheitert.</returns>
    Private Function fSqliteTableCreate(ByVal TableName As String, ByVal KeyName As String) As Boolean
        Try
            If Not SqliteTableExists(TableName) Then
                If ConnState(Connstatus.open) Then

                    ' INTEGER PRIMARY KEY makes the key an alias of the rowid, so SQLite assigns
                    ' it when no value is given. For TableName "Kunde" and the default key, the
                    ' text is "CREATE TABLE Kunde(ID INTEGER PRIMARY KEY ASC);".
                    Using Com As New SQLiteCommand("CREATE TABLE " + TableName + "(" + KeyName + " " + "INTEGER" + " " + "PRIMARY KEY ASC);", Conn)
                        Com.ExecuteNonQuery()
                    End Using
                    ConnState(Connstatus.close)
                    Return True
                Else
                    ConnState(Connstatus.close)
                    Return False
                End If

            Else
                ' An already existing table also returns False, so False does not tell an existing
                ' table apart from a failure.
                ConnState(Connstatus.close)
                Return False
            End If
        Catch ex As Exception
            ConnState(Connstatus.close)
            Return False
        End Try
    End Function

    'Überprüft in der angegebenen DB ob die Tabelle sowie gewünschte Spalte existiert. Wenn nicht wird
    'diese erstellt.
    ''' <summary>
    ''' Legt eine neue Spalte an oder case:false
    ''' </summary>
    ''' <param name="TabellenName">Tabelle</param>
    ''' <param name="SpaltenName">Spaltenname</param>
    ''' <param name="DatenTyp">Datentyp gemaess Sql_Worker</param>
    ''' <param name="FeldLaenge">Feldlaenge, darf nicht == 0 sein</param>
    ''' <returns>true=Wenn Spalte angelegt, false =wenn nicht angelegt.</returns>
    ''' <remarks>Verändert, veraltert und ungetestet, sollte nicht genutzt werden.</remarks>
    Private Function fSqliteTableCreateColumn(ByVal TabellenName As String, ByVal SpaltenName As String, ByVal DatenTyp As SQLWorker.SqlDatenTyp, Optional ByVal FeldLaenge As Integer = 1) As Boolean

        Try
            If fSqliteTableExists(TabellenName) Then
                If fSqliteColumnExist(TabellenName, SpaltenName) = False Then
                    If ConnState(Connstatus.open) Then

                        Using Com As New SQLiteCommand("", Conn)
                            Com.Connection = Conn
                            Com.CommandText = "ALTER TABLE " & TabellenName & " "
                            ' The enum member name is used as the column type, with the length in
                            ' parentheses, so FeldLaenge 50 ends the text with "(50)".
                            Com.CommandText += "ADD " & SpaltenName & " " & DatenTyp.ToString & "(" & FeldLaenge.ToString & ")"
                            Com.ExecuteNonQuery()
                            ConnState(Connstatus.close)
                            Return True
                        End Using
                    Else
                        ConnState(Connstatus.close)
                        Return False
                    End If

                Else
                    ConnState(Connstatus.close)
                    Return False
                End If
            Else
                ConnState(Connstatus.close)
                Return False
            End If
        Catch ex As Exception
            ConnState(Connstatus.close)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Gibt mit Aufruf überprüfen ob die Spalte in der angegeben Tabelle exisitiert oder nicht
    ''' </summary>
    ''' <param name="TabellenName">Tabellenname</param>
    ''' <param name="SpaltenName">Spaltenname</param>
    ''' <returns>true wenn vorhanden false wenn nicht</returns>
    Private Function fSqliteColumnExist(ByVal TabellenName As String, ByVal SpaltenName As String) As Boolean
        Try
            ' An empty SpaltenName returns False without running a query.
            If SqliteTableExists(TabellenName) AndAlso (Not String.Empty Is SpaltenName) Then
                Dim returnstring As String = ""
                If ConnState(Connstatus.open) Then

                    Using Com As New SQLiteCommand("PRAGMA table_info(" + TabellenName + ")", Conn)
                        Using Reader As SQLiteDataReader = Com.ExecuteReader()
                            While Reader.Read()
                                returnstring += Reader.GetString(1) + "|"
                            End While
                        End Using
                    End Using
                    ConnState(Connstatus.close)

                    ' The names are joined as "ID|Vorname|" and tested as whole names, so
                    ' SpaltenName "Name" does not match "Vorname". The test is case-sensitive.
                    If ("|" & returnstring).Contains("|" & SpaltenName & "|") Then
                        Return True
                    Else
                        Return False
                    End If

                Else
                    ConnState(Connstatus.close)
                    Return False
                End If
            Else
                ConnState(Connstatus.close)
                Return False
            End If
        Catch ex As Exception
            ConnState(Connstatus.close)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Gibt mit Aufruf überprüfen ob die Tabelle in der angegeben DB existiert oder nicht
    ''' </summary>
    ''' <param name="TabellenName">Auszuführende Tabelle</param>
    ''' <returns>True wenn vorhanden false wenn nicht</returns>
    Private Function fSqliteTableExists(ByVal TabellenName As String) As Boolean
        Try
            Dim returnstring As String = ""

            If ConnState(Connstatus.open) Then

                Using Com As New SQLiteCommand("Select name FROM sqlite_master WHERE type='table'", Conn)
                    Using Reader As SQLiteDataReader = Com.ExecuteReader()
                        While Reader.Read
                            returnstring += Reader.GetString(0) + "|"
                        End While
                    End Using
                End Using

                ConnState(Connstatus.close)

                ' This is the same whole-name test, over text such as "Kunde|Artikel|", so
                ' TabellenName "Kund" returns False.
                If ("|" & returnstring).Contains("|" & TabellenName & "|") Then
                    Return True
                Else
                    Return False
                End If
            Else
                ConnState(Connstatus.close)
                Return False
            End If
        Catch ex As Exception
            ConnState(Connstatus.close)
            Return False
        End Try
    End Function


    ''' <summary>
    ''' Methode gibt die ausgewählte Tabelle aus der entsprechenden DB nach Eingabe des Tabellennamens 
    ''' als Dataset zurück.
    ''' </summary>
    ''' <param name="TabellenName">Tabellenname</param>
    ''' <returns>Dataset</returns>
    Private Function fSqliteDataset(ByVal TabellenName As String) As DataSet
        Try
            Dim ds As New DataSet

            If fSqliteTableExists(TabellenName) Then

                If ConnState(Connstatus.open) Then
                    Using Da As New SQLiteDataAdapter("SELECT * FROM " & TabellenName, Conn)
                        ' The DataTable in the set is named after TabellenName, which is "Tabelle"
                        ' by default.
                        Da.Fill(ds, TabellenName)
                    End Using
                    ConnState(Connstatus.close)
                    Return ds
                Else
                    ConnState(Connstatus.close)
                    Return Nothing
                End If
            Else
                ' A missing table or a failed open gives Nothing, while an exception gives an
                ' empty DataSet, so callers have to handle both.
                ConnState(Connstatus.close)
                Return Nothing
            End If

        Catch ex As Exception
            ConnState(Connstatus.close)
            Return New DataSet
        End Try
    End Function

    ''' <summary>
    ''' Function liefert Anzahl der geaenderten Datensaetze nach einer InsertAbfrage.
    ''' Muss erst mit Executeupdate anglegt werden. 
    ''' </summary>
    ''' <returns>Sagt ob der Satz erstellt wurde- <br></br> Insert= 0- OK <br></br>-1 falsche Eingabe- muss drin sein. 
    ''' <br></br>-2 mit Data_update anderen Befehl 
    ''' </returns>
    Private Function fSqliteInsert() As Integer

        Try
            Dim aenderung As Integer = 0

            ' Any statement that contains "insert", in any case, passes this test. A Nothing
            ' SqlString throws in ToLower and ends as -1.
            If Me.SqlString.ToLower.Contains("insert") Then

                If ConnState(Connstatus.open) Then
                    Using Com As New SQLiteCommand(SqlString, Conn)

                        Com.ExecuteNonQuery()

                    End Using
                    ' The result is the row count of this statement. -1 means no connection or an
                    ' exception, and -2 means a statement without "insert".
                    aenderung = Conn.Changes
                    _Changes = aenderung
                    ConnState(Connstatus.close)
                    Return aenderung
                Else
                    ConnState(Connstatus.close)
                    Return -1
                End If
            Else
                Return -2 'Falscher SQL-String
            End If
        Catch ex As Exception
            ConnState(Connstatus.close)
            Return -1
        End Try

    End Function

    ''' <summary>Erstellt eine Liste der Tabellen einer Datenbank.</summary>
    ''' <returns>List(String) Tabellen oder Nothing bei Fehler </returns>
    Public Function SqliteTabellenAlleAuslesen() As List(Of String)
        Dim Tabellen As New List(Of String)
        Try
            If ConnState(Connstatus.open) Then
                Using Com As New SQLiteCommand("Select name FROM sqlite_master WHERE type='table'", Conn)
                    Using Reader As SQLiteDataReader = Com.ExecuteReader()
                        While Reader.Read
                            Tabellen.Add(Reader.GetString(0))
                        End While
                    End Using
                End Using
                ConnState(Connstatus.close)
                ' The list is sorted with the default string comparison. Nothing means no
                ' connection or an exception, and an empty list means no tables.
                Tabellen.Sort()
                Return Tabellen
            Else
                ConnState(Connstatus.close)
                Return Nothing
            End If
        Catch ex As Exception
            ConnState(Connstatus.close)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Erweiterte Funktion.Sucht in Datenbank nach Tabellen mit ähnlichem Namen und gibt 
    ''' diese als List<String> zurück.
    ''' </summary>
    ''' <param name="tabelle">Tabellenname nach den gesucht wird.</param>
    ''' <returns>List(String) Tabellen</returns>
    Public Function SqliteTabellenAlleAuslesen(ByVal tabelle As String) As List(Of String)
        Dim Tabellen As New List(Of String)
        Dim Rueckgabe As New List(Of String)
        Try
            If ConnState(Connstatus.open) Then
                Using Com As New SQLiteCommand("Select name FROM sqlite_master WHERE type='table'", Conn)
                    Using Reader As SQLiteDataReader = Com.ExecuteReader()
                        While Reader.Read
                            ' This is a case-sensitive substring test. The results keep the order
                            ' of sqlite_master and are not sorted.
                            If Reader.GetString(0).Contains(tabelle) Then
                                Rueckgabe.Add(Reader.GetString(0))
                            End If
                        End While
                    End Using

                    ConnState(Connstatus.close)
                End Using
                Return Rueckgabe
            Else
                ConnState(Connstatus.close)
                Return Nothing
            End If
        Catch ex As Exception
            ConnState(Connstatus.close)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Function liefert Anzahl der geaenderten Datensaetze nach einer Delete-Abfrage.
    ''' </summary>
    ''' <returns>Sagt ob der Satz gelöscht wurde- <br></br> Delete= 0- OK <br></br>-1 falsche Eingabe- muss drin sein. 
    ''' <br></br>-2 mit Data_update anderen Befehl 
    ''' </returns>
    Private Function fSqliteDelete() As Integer
        Try
            Dim aenderung As Integer = 0

            ' This is the same test for "delete", and the results follow fSqliteInsert.
            If SqlString.ToLower.Contains("delete") Then

                If ConnState(Connstatus.open) Then
                    Using Com As New SQLiteCommand(SqlString, Conn)

                        Com.ExecuteNonQuery()

                    End Using
                    aenderung = Conn.Changes
                    ConnState(Connstatus.close)
                    _Changes = aenderung
                    Return aenderung
                Else
                    ConnState(Connstatus.close)
                    Return -1
                End If
            Else
                ConnState(Connstatus.close)
                Return -2 'Falsches SQL-Statement
            End If
        Catch ex As Exception
            ConnState(Connstatus.close)
            Return -1
        End Try

    End Function
    ''' <summary>
    ''' Function übergibt die Ausgabe der Entities aus einer Tabelle in einer Liste, Reihenfolge wie in der DB
    ''' wird nicht geändert.
    ''' </summary>
    ''' <param name="Seperator">Trennzeichen innerhalb der Liste, per standard ";"</param>
    ''' <returns>Returnliste, jeder Wert ist durch ";" getrennt.</returns>
    ''' <remarks></remarks>
    Public Function SqliteSelectDataList(Optional ByVal Seperator As String = ";") As List(Of String)
        Dim Returnliste As New List(Of String)
        Dim Entity As String

        Try
            ' A Nothing SqlString throws and returns Nothing, as do a failed connection and a
            ' statement without "select".
            If SqlString.ToLower.Contains("select") Then

                If ConnState(Connstatus.open) Then

                    Using Com As New SQLiteCommand(SqlString, Conn)

                        Using Reader As SQLiteDataReader = Com.ExecuteReader()


                            While Reader.Read()
                                Entity = ""
                                ' Every value is followed by the separator, including the last
                                ' one.
                                For i As Integer = 0 To Reader.FieldCount - 1

                                    Try
                                        ' A NULL column adds only the separator, so the row
                                        ' (1, NULL, "x") gives "1;;x;" and keeps the positions.
                                        If Reader.IsDBNull(i) = True Then Entity += Seperator : Continue For
                                        'lese i-te spalte der Row aus
                                        Entity += Reader.GetValue(i).ToString + Seperator


                                    Catch ex As FormatException
                                        ' On a FormatException only the separator is appended,
                                        ' which keeps the position.
                                        Entity += Seperator

                                    End Try
                                Next
                                Returnliste.Add(Entity)
                            End While

                        End Using

                        ConnState(Connstatus.close)

                    End Using
                    Return Returnliste
                Else
                    ConnState(Connstatus.close)
                    Return Nothing
                End If
            Else
                ConnState(Connstatus.close)
                Return Nothing
            End If
        Catch ex As Exception
            ConnState(Connstatus.close)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Prüft ob es eine Datenbank mit der angegebenen DB gibt
    ''' </summary>
    ''' <param name="Datenbank">Variablename der Datenbank</param>
    ''' <returns>True wenn es diese DB gibt, sonst false</returns>
    ''' <remarks></remarks>
    Private Function fSqliteDatenbankExists(ByVal Datenbank As String) As Boolean
        Try
            ' Both conditions must hold: the file must exist and its name must end in ".db3" in
            ' exactly this case, so "daten.DB3" gives False.
            If File.Exists(Datenbank) AndAlso Datenbank.EndsWith(".db3") Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Changes Update. Sollte nur nach Insert & Update aufgerufen werden.
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>

    Public Function SqliteUpdate() As Integer
        Try

            ' This returns the count from the last successful ExecuteCommand, insert or delete. It
            ' is 0 before any of them.
            Return _Changes
        Catch ex As Exception
            MsgBox(ex.ToString)
            Return -1
        End Try

    End Function

    ''' <summary>
    ''' Funktion zur Selektion eines Einzelwertes
    ''' <example>Über die Behandlung von Fehlern als Integer kann effektiv gecheckt werden ob ein Value 
    ''' Vorhanden ist.
    ''' </example>
    ''' </summary>
    ''' <returns></returns>
    ''' <param name="Seperator">Gibt den Trennoperator an. Per Default ist dies "|" 
    ''' </param>
    ''' <remarks></remarks>
    Public Function SqliteSelectSingleValue(Optional ByVal Seperator = "|") As String
        Dim Rueckwert As String = ""
        Try

            If SqlString.ToLower.Contains("select") Then

                If ConnState(Connstatus.open) Then

                    Using Com As New SQLiteCommand(SqlString, Conn)

                        Using Reader As SQLiteDataReader = Com.ExecuteReader()

                            While Reader.Read()
                                ' Only the first column is read, from every row, so rows 5 and 7
                                ' give "5|7|". A NULL gives just the separator. No rows and a
                                ' failure both return an empty string.
                                Rueckwert = Rueckwert & Reader.GetValue(0).ToString & Seperator
                            End While

                        End Using
                    End Using
                    ConnState(Connstatus.close)

                    Return Rueckwert
                Else
                    ConnState(Connstatus.close)
                    Return String.Empty
                End If
            Else
                ConnState(Connstatus.close)
                Return String.Empty
            End If
        Catch ex As Exception
            ConnState(Connstatus.close)
            Return String.Empty
        End Try
    End Function
    ''' <summary>
    ''' Erstellt eine Liste der gewünschten Tabellenstruktur, getrennt durch |.
    ''' </summary>
    ''' <param name="Tabelle">Tabellenname</param>
    ''' <param name="Seperator">Trennoperator, per default "|"</param>
    ''' <returns>List ohne Primärkey, da beim anlegen so festgelegt.</returns>
    ''' <remarks></remarks>
    Public Function SqliteTableStructure(ByVal Tabelle As String, Optional ByVal Seperator As String = "|") As List(Of String)
        Try
            Dim Returnlist As New List(Of String)

            If ConnState(Connstatus.open) Then

                Using Com As New SQLiteCommand("PRAGMA table_info(" + Tabelle + ")", Conn)
                    Using Reader As SQLiteDataReader = Com.ExecuteReader()
                        While Reader.Read()

                            Returnlist.Add(Reader.GetString(1) + Seperator + Reader.GetString(2))

                        End While
                    End Using
                End Using
                ConnState(Connstatus.close)
                Return Returnlist
            Else
                ConnState(Connstatus.close)
                Return Nothing
            End If
        Catch ex As Exception
            ConnState(Connstatus.close)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Funktion prüft ob eine gegebene SQlite-Datenbank verschlüsselt  ist (1) oder nicht(0), sowie einen Fehlercode
    ''' bei Nothing. 
    ''' </summary>
    ''' <returns>Rückgabewert ist 0, 1, weicht dieser ab besteht ein Fehler.</returns>
    ''' <remarks></remarks>
    Public Function EncryptionCheck() As Integer
        Try
            ' The connection is opened without setting the stored password, so an encrypted file
            ' cannot be read here and the read below throws. Every exception is reported as 1, so
            ' 1 covers both an encrypted file and a failed read.
            If ConnState(Connstatus.open, False) Then

                Dim ReaderString As String = String.Empty

                Using Com As New SQLiteCommand("Select * FROM sqlite_master", Conn)

                    Using Reader As SQLiteDataReader = Com.ExecuteReader()

                        Reader.Read()
                        'Bei vorhandenem Passwort darf auf sqlite_Master nicht zugegriffen werden
                        ReaderString = Reader.GetValue(0).ToString

                    End Using

                End Using
                ' Column 0 of sqlite_master is the object type, so any readable row gives a
                ' non-empty text and the result 0. Only a failed ConnState call gives -1.
                If Not ReaderString Is String.Empty Then
                    ConnState(Connstatus.close)
                    Return 0 'DB ist nicht verschlüsselt

                Else

                    ConnState(Connstatus.close)
                    Return 1

                End If
            Else
                ConnState(Connstatus.close)

                Return -1 'Meldung Verbindungsaufbau nicht möglich
            End If
        Catch ex As Exception
            ConnState(Connstatus.close)
            Return 1
        End Try
    End Function


#End Region

End Class
