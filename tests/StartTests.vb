Imports System.Reflection
Imports Microsoft.VisualBasic.ApplicationServices

Public Class StartTests

    <Fact>
    Public Sub Start_ErzeugtLoginFormUeberMyApplication()
        Dim typ As Type = GetType(torrelix.My.MyApplication)
        ' The compiler's Main, which the program starts with, belongs to this application class.
        Assert.Equal(typ, typ.Assembly.EntryPoint.DeclaringType)
        Dim app As New torrelix.My.MyApplication()
        typ.GetMethod("OnCreateMainForm", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(app, Nothing)
        Dim hauptfenster As Object = GetType(WindowsFormsApplicationBase).GetProperty("MainForm", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(app)
        Assert.IsType(Of torrelix.LoginForm)(hauptfenster)
    End Sub

End Class
