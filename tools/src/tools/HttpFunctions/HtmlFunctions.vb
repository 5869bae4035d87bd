Namespace tools.HttpFunctions
    Public Class HtmlFunctions

        ''' <summary>
        ''' HTML-encodes a plain text, turns its line breaks into &lt;br&gt; and wraps it in the
        ''' Arial font tags.
        ''' </summary>
        Public Shared Function Text2Html(ByVal Text As String) As String
            If Not AppState.SessionState.IsReady Then Return Nothing
            Dim html As String = System.Net.WebUtility.HtmlEncode(Text & "")
            html = html.Replace(vbCrLf, "<br>").Replace(vbCr, "<br>").Replace(vbLf, "<br>")
            Return "<font size=""2""><font face=""Arial"">" & html & "</font></font>"
        End Function

    End Class
End Namespace
