''' <summary>
''' Logs an error tagged with the calling class and method to the given log path, and can also show
''' the user a dialog.
''' </summary>
Public Class ErrorLogger
    Public Shared Sub Fehler(ByVal Logpfad As String, Optional ByVal Text As String = "", Optional ByVal UserMsg As Boolean = False)
        tools.Lizenztool.InitializeDLL("YOUR-LICENSE-KEY")
        tools.Logger.LogPfadFestlegen(Logpfad)
        ' Frame 1 is this method's caller, so a call from Form1_Load logs "class:Form1 Function:
        ' Form1_Load".
        tools.Logger.Logschreiben("##ERROR## class:" & New System.Diagnostics.StackTrace().GetFrame(1).GetMethod().ReflectedType.Name & " Function: " & New System.Diagnostics.StackTrace().GetFrame(1).GetMethod().Name & " Message: " & Text)
        ' The log line is written even when no dialog is shown.
        If UserMsg = True Then
            MessageBox.Show("An error occured, please contact the support." & vbNewLine & Text, "Error in class " & New System.Diagnostics.StackTrace().GetFrame(1).GetMethod().ReflectedType.Name, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If

    End Sub
End Class
