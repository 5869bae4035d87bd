' Reads a text file into a list of lines each time TextZeilenList is read, and deletes the file
' after a successful read when DateiLoeschen was set to True beforehand. The path is fixed by the
' constructor. Every access reopens the file, so once it has been deleted, later accesses return
' Nothing.
Namespace tools.FileAndDir
Public Class TextDateiZeilenLesen
    Private myTextDatei As String
    Private myDateiLoeschen As Boolean = False

    Public ReadOnly Property TextZeilenList() As List(Of String)
        Get
            Return myTextZeilenList()
        End Get
    End Property
    Public WriteOnly Property DateiLoeschen() As Boolean
        Set(ByVal value As Boolean)
            myDateiLoeschen = value
        End Set
    End Property
    Public Sub New(ByVal TextDatei As String)
        myTextDatei = TextDatei
    End Sub

    Protected Overrides Sub Finalize()
        Try
            Try
                Exit Sub
            Catch ex As Exception
                Exit Sub
            End Try
        Finally
            MyBase.Finalize()
        End Try
    End Sub

    Private Function myTextZeilenList() As List(Of String)
        ' Returns Nothing without touching the file while the session state is not ready.
        If Not AppState.SessionState.IsReady Then Return Nothing
        Dim myTextZeilenListR As New List(Of String)

        Dim myFilestream As IO.FileStream
        Dim myStreamReader As IO.StreamReader
        Try
            If IO.File.Exists(myTextDatei) Then
                myFilestream = New IO.FileStream(myTextDatei, IO.FileMode.Open, IO.FileAccess.Read)
                myStreamReader = New IO.StreamReader(myFilestream)
                myStreamReader.BaseStream.Seek(0, IO.SeekOrigin.Begin)
                ' Peek gives -1 at end of stream, so an empty file yields an empty list rather
                ' than Nothing.
                Do While myStreamReader.Peek() > -1
                    myTextZeilenListR.Add(myStreamReader.ReadLine())
                Loop
                myStreamReader.Close()
                myStreamReader.Dispose()
                myFilestream.Close()
                myFilestream.Dispose()
                myStreamReader = Nothing
                myFilestream = Nothing
                ' Deletion runs only after both streams are closed, so the file is no longer held
                ' open by this reader.
                If myDateiLoeschen Then
                    IO.File.Delete(myTextDatei)
                End If
                Return myTextZeilenListR
            Else
                Return Nothing
            End If
        Catch ex As Exception
            myStreamReader = Nothing
            myFilestream = Nothing
            Return Nothing
        End Try
    End Function
End Class
End Namespace
