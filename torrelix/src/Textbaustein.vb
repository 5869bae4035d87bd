' Manages text templates kept in one XML file, with root "vorlagen" and "Vorlage" elements that
' hold an ID as their first attribute plus Name and Text children. Liste builds display strings
' that end in "|" and the ID, and Neu and NaechsteFreieID recover IDs by splitting those strings
' on "|". Every method reloads the file from its path and, where it changes something, saves the
' whole document back. XMLCheck writes a default file with one empty template whenever the file
' cannot be loaded. "Leere Vorlage" is the placeholder text for a new template, and Text returns
' it as an empty string.
Imports System.Xml
Imports System.IO
Public Class Textbaustein

    Private _file As String
    Private _log As String


    Public Sub New(ByVal xmlfile As String, ByVal LogPfad As String)
        _file = xmlfile
        _log = LogPfad
    End Sub

    ''' <summary>
    ''' Each Vorlage gives one entry: the text of its first child element, 150 spaces, then "|" and
    ''' the value of its first attribute. For example, &lt;Vorlage
    ''' ID="3"&gt;&lt;Name&gt;Gruss&lt;/Name&gt; gives "Gruss", 150 spaces, "|3". Callers take the
    ''' part after the first "|", so that part holds only the ID as long as names contain no "|".
    ''' </summary>
    Public Function Liste() As List(Of String)
        Try
            Dim Vorlagen As New List(Of String)
            Using Reader As XmlReader = XmlReader.Create(_file)
                While Reader.Read
                    If Reader.IsStartElement Then
                        If Reader.Name = "Vorlage" Then
                            Dim ID As String = "|"
                            If Reader.MoveToFirstAttribute Then
                                ID &= Reader.Value
                                If Reader.Read Then
                                    ' After the attribute move, Read leaves the attribute, and
                                    ' ReadElementString skips whitespace to reach the first child
                                    ' element, which is Name in the written layout.
                                    Vorlagen.Add(Reader.ReadElementString & New String(" "c, 150) & ID)
                                End If
                            End If

                        End If
                    End If
                End While
            End Using
            Return Vorlagen
        Catch ex As Exception
            ErrorLogger.Fehler(_log, ex.ToString, False)
            ' On a read error the result is Nothing, not an empty list, so callers that loop over
            ' it fail too.
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Finds the Vorlage whose first attribute equals ID and returns the first Text element after
    ''' it. An unknown ID returns "", and so does the placeholder.
    ''' </summary>
    Public Function Text(ByVal ID As String) As String
        Try
            Dim Ergebnis As String = ""
            Using xmlRead As XmlTextReader = New XmlTextReader(_file)
                ' With no resolver, loading the file does not fetch external entities or DTDs.
                xmlRead.XmlResolver = Nothing
                While xmlRead.Read

                    If xmlRead.IsStartElement AndAlso xmlRead.Name = "Vorlage" Then
                        If xmlRead.MoveToFirstAttribute = True Then
                            If xmlRead.Value = ID Then
                                While xmlRead.Read
                                    If xmlRead.IsStartElement And xmlRead.Name = "Text" Then
                                        Ergebnis = xmlRead.ReadElementString
                                        ' Closing the reader makes every later Read return False,
                                        ' which ends both the inner and the outer loop right after
                                        ' the first match.
                                        xmlRead.Close()
                                    End If
                                End While
                            End If
                        End If

                    End If

                End While
            End Using
            If Ergebnis = "Leere Vorlage" Then
                Ergebnis = ""
            End If
            Return Ergebnis
        Catch ex As Exception
            ErrorLogger.Fehler(_log, ex.ToString, False)
            Return ""
        End Try
    End Function

    Public Function Aendern(ByVal Text As String, ByVal ID As String) As Boolean
        Try
            Dim oXml As New XmlDocument
            oXml.XmlResolver = Nothing
            oXml.Load(_file)
            Dim nsmgr As New XmlNamespaceManager(oXml.NameTable)

            ' The ID is placed inside quotes in the XPath. An unknown ID leaves Child as Nothing,
            ' and an ID containing an apostrophe breaks the expression; either way the Catch logs
            ' it and the method returns False.
            Dim Child As XmlNode = oXml.SelectSingleNode("vorlagen/Vorlage[@ID='" & ID & "']/Text", nsmgr)
            Child.InnerText = Text
            oXml.Save(_file)
            Return True
        Catch ex As Exception
            ErrorLogger.Fehler(_log, ex.ToString, True)
            Return Nothing
        End Try

    End Function

    ''' <summary>
    ''' Adds a Vorlage with the lowest free ID and the placeholder text, then moves it so the
    ''' elements stay in ascending ID order.
    ''' </summary>
    Public Function Neu(ByVal Name As String) As Boolean
        Try

            Dim oXml As New XmlDocument
            oXml.XmlResolver = Nothing
            oXml.Load(_file)

            Dim NeueID As Integer = NaechsteFreieID()

            ' Closing the writer completes the append, so the new element can be found by XPath
            ' below.
            Using writer As XmlWriter = oXml.SelectSingleNode("vorlagen").CreateNavigator.AppendChild
                writer.WriteStartElement("Vorlage")
                writer.WriteAttributeString("ID", NeueID.ToString)
                writer.WriteElementString("Name", Name)
                writer.WriteElementString("Text", "Leere Vorlage")
                writer.WriteEndElement()
                writer.Close()
            End Using
            'Alle nodes in eine Liste packen (laden)
            'Liste Durchgehen und gucken ob das erste vorkommen von ID > als die der neuen Vorlage ist
            'Node Before lege diese neue Vorlage vor der alten Vorlage
            'Wenn die kein ID hat die größer als die neue ist, füge NewNode nach letzer node mit kleinerer ID als die der neuen Vorlage
            Dim Wurzel As XmlNode = oXml.SelectSingleNode("vorlagen")
            Dim NeuerKnoten As XmlNode
            Dim Before As Integer = 0

            ' Liste reads the file on disk, which does not yet contain the new element. For IDs 0,
            ' 1, 3 the new ID is 2, and at 3 it goes before that element. For IDs 0, 1, 2 the new
            ' ID is 3, and it goes after 2, the last smaller ID kept in Before.
            For Each Zeile As String In Liste()
                If Integer.Parse(Zeile.Split("|")(1)) > NeueID Then
                    NeuerKnoten = oXml.SelectSingleNode("vorlagen/Vorlage[@ID='" & NeueID & "']")
                    Dim Nachfolger = oXml.SelectSingleNode("vorlagen/Vorlage[@ID='" & Zeile.Split("|")(1) & "']")
                    ' The new element is already in the tree, so InsertBefore and InsertAfter move
                    ' it instead of copying it.
                    Wurzel.InsertBefore(NeuerKnoten, Nachfolger)
                    oXml.Save(_file)
                    Return True
                Else
                    Before = Integer.Parse(Zeile.Split("|")(1))
                End If
            Next
            NeuerKnoten = oXml.SelectSingleNode("vorlagen/Vorlage[@ID='" & NeueID & "']")
            Dim Vorgaenger = oXml.SelectSingleNode("vorlagen/Vorlage[@ID='" & Before & "']")
            Wurzel.InsertAfter(NeuerKnoten, Vorgaenger)
            oXml.Save(_file)
            Return True
        Catch ex As Exception
            ErrorLogger.Fehler(_log, ex.ToString, True)
            Return Nothing
        End Try

    End Function

    ''' <summary>
    ''' Finds the smallest non-negative ID not yet used by scanning the whole list once for each
    ''' candidate; e.g. for 0, 1, 3 it tries 0 and 1 (both taken) and returns 2. Any exception, such
    ''' as Liste returning Nothing, gives -1.
    ''' </summary>
    Private Function NaechsteFreieID() As Integer
        Try
            Dim NeueID As Integer = 0
            Dim Liste As List(Of String) = Me.Liste
            Dim Found As Boolean = False
            Dim bemerkt As Boolean = False
            Do Until Found = True
                For Each Zeile As String In Liste
                    If Zeile.Split("|")(1) = NeueID.ToString Then
                        bemerkt = True
                    End If
                Next

                If bemerkt = True Then
                    bemerkt = False
                    NeueID += 1
                    Continue Do
                Else
                    Found = True
                End If

            Loop

            Return NeueID


        Catch ex As Exception
            Return -1
        End Try
    End Function

    ''' <summary>
    ''' Any load failure, whether a missing file or invalid XML, leads to a fresh file being written
    ''' to the same path. That file has a single Vorlage with ID 0 whose Name and Text are both
    ''' "Leere Vorlage". False is returned only if writing this file also fails.
    ''' </summary>
    Public Function XMLCheck() As Boolean
        Try
            Dim oXml As New XmlDocument
            oXml.XmlResolver = Nothing
            oXml.Load(_file)
            Return True
        Catch ex As Exception

            Try
                ' Nicht vorhandene Datei anlegen 
                Dim doc As New XmlDocument

                ' Xml-Header einfügen
                Dim xmlDeclaration As XmlDeclaration = doc.CreateXmlDeclaration("1.0", "utf-8", Nothing)
                Dim root As XmlElement = doc.CreateElement("vorlagen")
                ' DocumentElement is still Nothing here, so the declaration is appended as the
                ' first node and the root goes after it.
                doc.InsertBefore(xmlDeclaration, doc.DocumentElement)
                doc.AppendChild(root)

                Dim element1 As XmlElement = doc.CreateElement("Vorlage")
                element1.SetAttribute("ID", "0")
                doc.DocumentElement.PrependChild(element1)

                Dim NameKnoten As XmlElement = doc.CreateElement("Name")
                Dim TextKnoten As XmlElement = doc.CreateElement("Text")

                Dim Textname As XmlText = doc.CreateTextNode("Leere Vorlage")
                Dim Textdaten As XmlText = doc.CreateTextNode("Leere Vorlage")

                element1.AppendChild(NameKnoten)
                element1.AppendChild(TextKnoten)

                NameKnoten.AppendChild(Textname)
                TextKnoten.AppendChild(Textdaten)
                doc.Save(_file)
                Return True
            Catch ex2 As Exception
                Return False
            End Try

        End Try
    End Function

    ''' <summary>
    ''' An unknown ID hands Nothing to RemoveChild, which throws; the Catch then returns False
    ''' without logging anything.
    ''' </summary>
    Public Function Loeschen(ByVal Id As String) As Boolean
        Try
            Dim oXml As New XmlDocument
            oXml.XmlResolver = Nothing
            oXml.Load(_file)


            oXml.SelectSingleNode("vorlagen").RemoveChild(oXml.SelectSingleNode("vorlagen/Vorlage[@ID='" & Id & "']"))
            oXml.Save(_file)
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function


End Class
