Namespace AppState
    ''' <summary>
    ''' Module fields are shared across the program, so any code may change them.
    ''' </summary>
    Friend Module SessionState
        Public IsReady As Boolean = False
        Public StatusMessage As String = ""
    End Module
End Namespace
