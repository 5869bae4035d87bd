Namespace tools
    ''' <summary>
    ''' Readies the library for its callers: every tools call checks AppState.SessionState.IsReady
    ''' before it works. The keys that the callers pass are not checked.
    ''' </summary>
    Public Class Lizenztool

        Public Shared Sub InitializeDLL()
            AppState.SessionState.IsReady = True
        End Sub

        Public Shared Sub InitializeDLL(ByVal key As String)
            InitializeDLL()
        End Sub

    End Class
End Namespace
