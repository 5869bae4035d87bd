Namespace tools.Sql
    Public Class SQLWorker

        ''' <summary>
        ''' The member's name is written as the column type, e.g. "nvarchar(255)".
        ''' </summary>
        Public Enum SqlDatenTyp
            nvarchar
        End Enum

    End Class
End Namespace
