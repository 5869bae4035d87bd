Imports SolriVia
Imports tools.Sql

''' <summary>
''' Runs the public members of SQLiteWorker against a new file in a temporary folder; each step
''' builds on the tables and rows left by the steps before it, so their order matters.
''' </summary>
Public Class SQLiteWorkerTests

    <Fact>
    Public Sub SQLiteWorker_JedeOeffentlicheFunktion()
        ' The tools library is initialized before its classes are used.
        tools.Lizenztool.InitializeDLL("tools")
        Dim db As String = Path.Combine(NeuerOrdner(), "daten.db3")
        Dim w As New SQLiteWorker(db)
        ' Constructing the worker creates the database file.
        Assert.True(File.Exists(db))
        Assert.True(w.SqliteDatenbankExists(db))
        Assert.False(w.SqliteDatenbankExists(db & ".fehlt"))

        Assert.True(w.SqliteTableCreate("Kunde"))
        Assert.False(w.SqliteTableCreate("Kunde"))
        Assert.True(w.SqliteTableCreate("Artikel", "Nr"))
        Assert.True(w.SqliteTableExists("Kunde"))
        Assert.False(w.SqliteTableExists("Lieferant"))
        ' A prefix of an existing table name does not count as that table.
        Assert.False(w.SqliteTableExists("Kund"))
        Assert.True(w.SqliteTableCreateColumn("Kunde", "Vorname", SQLWorker.SqlDatenTyp.nvarchar, 50))
        Assert.False(w.SqliteTableCreateColumn("Kunde", "Vorname", SQLWorker.SqlDatenTyp.nvarchar, 50))
        Assert.True(w.SqliteTableCreateColumn("Kunde", "Ort", SQLWorker.SqlDatenTyp.nvarchar, 20))
        ' Adding a column to a missing table fails, as does adding a column that already exists.
        Assert.False(w.SqliteTableCreateColumn("Lieferant", "Ort", SQLWorker.SqlDatenTyp.nvarchar))
        Assert.True(w.SqliteColumnExist("Kunde", "Vorname"))
        Assert.False(w.SqliteColumnExist("Kunde", "Nachname"))
        Assert.True(w.SqliteTableCreateColumn("Kunde", "name", SQLWorker.SqlDatenTyp.nvarchar, 20))
        ' The structure lists "name|type" for each column in creation order; the table starts with
        ' an INTEGER ID column, and a given length becomes part of the type.
        Assert.Equal({"ID|INTEGER", "Vorname|nvarchar(50)", "Ort|nvarchar(20)", "name|nvarchar(20)"}, w.SqliteTableStructure("Kunde").ToArray)
        Assert.Equal({"Artikel", "Kunde"}, w.SqliteTabellenAlleAuslesen().ToArray)
        ' The optional argument filters table names by prefix, and the names come back sorted
        ' rather than in creation order.
        Assert.Equal({"Kunde"}, w.SqliteTabellenAlleAuslesen("Kun").ToArray)
        Assert.Equal(0, w.EncryptionCheck())

        w.SqlString = "INSERT INTO Kunde (Vorname, Ort) VALUES ('Anna', 'Berlin'), ('Bernd', NULL)"
        Assert.Equal(2, CInt(w.SqliteInsert))
        Assert.Equal(2, w.SqliteUpdate())
        w.SqlString = "SELECT ID, Ort, Vorname FROM Kunde ORDER BY ID"
        ' Each row becomes its values, each followed by ";", with NULL as an empty field.
        Assert.Equal({"1;Berlin;Anna;", "2;;Bernd;"}, w.SqliteSelectDataList().ToArray)
        w.SqlString = "SELECT Vorname FROM Kunde ORDER BY ID"
        ' SqliteSelectSingleValue joins the first column of every row, each value followed by "|".
        Assert.Equal("Anna|Bernd|", w.SqliteSelectSingleValue())
        ' While SqlString still holds a SELECT, SqliteDelete and SqliteInsert give -2.
        Assert.Equal(-2, w.SqliteDelete)
        Assert.Equal(-2, CInt(w.SqliteInsert))

        w.SqlString = "UPDATE Kunde SET Ort = 'Hamburg' WHERE ID = 2"
        Assert.True(w.ExecuteCommand())
        Assert.Equal(1, w.SqliteUpdate())
        w.SqlString = "UPDATE Fehlt SET Ort = 'x'"
        ' A statement that fails makes ExecuteCommand return False.
        Assert.False(w.ExecuteCommand())

        Dim ds As DataSet = w.SqliteDataset("Kunde")
        ' The dataset's table is named after the argument; Rows(1) is ID 2, which was updated
        ' above.
        Assert.Equal("Hamburg", ds.Tables("Kunde").Rows(1)("Ort"))
        ' A missing table gives Nothing.
        Assert.Null(w.SqliteDataset("Lieferant"))

        w.SqlString = "DELETE FROM Kunde WHERE ID = 1"
        Assert.Equal(1, w.SqliteDelete)
        w.SqlString = "SELECT Vorname FROM Kunde"
        Assert.Equal("Bernd|", w.SqliteSelectSingleValue())
        ' SqlString is a SELECT again, so SqliteDelete gives -2.
        Assert.Equal(-2, w.SqliteDelete)

        ' A second worker on the same file sees the data.
        Dim w2 As New SQLiteWorker(db)
        Assert.True(w2.SqliteTableExists("Artikel"))
    End Sub

End Class
