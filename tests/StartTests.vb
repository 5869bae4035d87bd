Imports System.Reflection
Imports Microsoft.VisualBasic.ApplicationServices

''' <summary>
''' Checks how the program starts and that the help picture opens the help viewer.
''' </summary>
Public Class StartTests

    <Fact>
    Public Sub Start_ErzeugtLoginFormUeberMyApplication()
        Dim typ As Type = GetType(torrelix.My.MyApplication)
        ' The compiler's Main, which the program starts with, belongs to this application class.
        Assert.Equal(typ, typ.Assembly.EntryPoint.DeclaringType)
        Dim app As New torrelix.My.MyApplication()
        ' OnCreateMainForm is not public, so it is called through reflection; the form it sets is
        ' then read back through the base class's MainForm property.
        typ.GetMethod("OnCreateMainForm", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(app, Nothing)
        Dim hauptfenster As Object = GetType(WindowsFormsApplicationBase).GetProperty("MainForm", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(app)
        Assert.IsType(Of torrelix.LoginForm)(hauptfenster)
    End Sub

    <Fact>
    Public Sub Hilfe_StartetDenBetrachterMitHilfeChm()
        Dim u As New Umgebung()
        ' Mono's Help.ShowHelp starts the program named in MONO_HELP_VIEWER; this one records its arguments.
        Dim aufruf As String = Path.Combine(u.Ordner, "aufruf.txt")
        Dim betrachter As String = Path.Combine(u.Ordner, "betrachter.sh")
        ' The script writes its arguments to a temporary file and then renames it, so the waiting
        ' loop never reads a half-written file.
        File.WriteAllText(betrachter, "#!/bin/sh" & vbLf & "echo ""$@"" > '" & aufruf & ".tmp' && mv '" & aufruf & ".tmp' '" & aufruf & "'" & vbLf)
        ' The script must be executable for the viewer to start.
        Diagnostics.Process.Start("chmod", "+x " & betrachter).WaitForExit()
        Dim haupt As torrelix.MainForm = u.Hauptfenster()
        Environment.SetEnvironmentVariable("MONO_HELP_VIEWER", betrachter)
        Try
            Klick(haupt.pbHelp)
        Finally
            ' The variable is cleared and the window closed even if the click throws, so later
            ' tests see neither.
            Environment.SetEnvironmentVariable("MONO_HELP_VIEWER", Nothing)
            haupt.Close()
        End Try
        Dim bis As Date = Date.Now.AddSeconds(10)
        ' The viewer runs as a separate process, so the test polls for up to 10 seconds until the
        ' file appears.
        Do Until File.Exists(aufruf) OrElse Date.Now > bis
            Threading.Thread.Sleep(50)
        Loop
        Assert.Equal("hilfe.chm", File.ReadAllText(aufruf).Trim)
        ' The help file must also lie beside the program's assembly.
        Assert.True(File.Exists(Path.Combine(Path.GetDirectoryName(GetType(torrelix.MainForm).Assembly.Location), "hilfe.chm")))
    End Sub

End Class
