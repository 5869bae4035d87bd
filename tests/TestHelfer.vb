Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>Helpers that set up the program's files and drive its windows as a user would.</summary>
Public Module TestHelfer

    ''' <summary>A fresh temporary folder for one test.</summary>
    Public Function NeuerOrdner() As String
        Dim ordner As String = Path.Combine(Path.GetTempPath(), "torrelix-test-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(ordner)
        Return ordner
    End Function

    ''' <summary>
    ''' Runs Ausloeser; each modal window that opens meanwhile (dialogs, message boxes, also nested
    ''' ones) goes in order to the next step, and is closed when no step is left. Gives the texts
    ''' of the windows seen (a message box's message, else the window's title).
    ''' </summary>
    Public Function MitDialogen(ByVal Ausloeser As Action, ByVal ParamArray Schritte As Action(Of Form)()) As List(Of String)
        Dim gesehen As New List(Of String)
        ' Windows already open are not this call's.
        Dim erledigt As New HashSet(Of Form)(Application.OpenForms.Cast(Of Form))
        Dim naechster As Integer = 0
        Dim uhren As New List(Of Timer)
        Dim wachen As Action = Nothing
        ' A step runs inside the timer's Tick, so a window that it opens is watched by a new timer.
        wachen = Sub()
                     Dim uhr As New Timer With {.Interval = 30}
                     uhren.Add(uhr)
                     AddHandler uhr.Tick, Sub()
                                              For Each f As Form In Application.OpenForms.Cast(Of Form).ToList
                                                  If f.Modal AndAlso f.Visible AndAlso Not erledigt.Contains(f) Then
                                                      erledigt.Add(f)
                                                      Dim feld As FieldInfo = f.GetType.GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                                                      gesehen.Add(If(feld Is Nothing, f.Text, CStr(feld.GetValue(f))))
                                                      naechster += 1
                                                      uhr.Stop()
                                                      wachen()
                                                      If naechster <= Schritte.Length Then Schritte(naechster - 1)(f) Else f.Close()
                                                      uhr.Start()
                                                      Exit For
                                                  End If
                                              Next
                                          End Sub
                     uhr.Start()
                 End Sub
        wachen()
        Try
            Ausloeser()
        Finally
            For Each uhr As Timer In uhren.ToList
                uhr.Stop()
                uhr.Dispose()
            Next
        End Try
        Return gesehen
    End Function

    ''' <summary>Answers a message box with the given button.</summary>
    Public Function Antwort(ByVal Ergebnis As DialogResult) As Action(Of Form)
        Return Sub(f) f.DialogResult = Ergebnis
    End Function

    ''' <summary>Raises a control's Click as a mouse click would (for pictures and labels).</summary>
    Public Sub Klick(ByVal c As Control)
        GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, {EventArgs.Empty})
    End Sub

    ''' <summary>Raises an event method such as OnKeyDown or OnItemActivate on a control or tool strip item.</summary>
    Public Sub Ereignis(ByVal Ziel As Object, ByVal Methode As String, ByVal Argumente As EventArgs)
        Dim t As Type = Ziel.GetType
        Dim m As MethodInfo = Nothing
        Do While m Is Nothing AndAlso t IsNot Nothing
            m = t.GetMethod(Methode, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance Or BindingFlags.DeclaredOnly)
            t = t.BaseType
        Loop
        m.Invoke(Ziel, {Argumente})
    End Sub

    ''' <summary>Calls a private member of the program's classes.</summary>
    Public Function Privat(ByVal Ziel As Object, ByVal Name As String, ByVal ParamArray Argumente As Object()) As Object
        Return Ziel.GetType.GetMethod(Name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Ziel, Argumente)
    End Function

End Module

''' <summary>
''' A data folder with mainconfig.ini pointing at it, a partner config.ini and an account of the SMS
''' service stand-in, as a user sets them up before the first login.
''' </summary>
Public Class Umgebung
    Public ReadOnly Ordner As String = NeuerOrdner()
    Public ReadOnly Ini As String = Ordner & "\mainconfig.ini"
    Public ReadOnly PartnerIni As String = Ordner & "\config.ini"
    Public ReadOnly Daten As String = Ordner & "\daten"
    Public ReadOnly LogPfad As String

    Public Shared ReadOnly SmsOrdner As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "smsdienst")

    Public Sub New(Optional ByVal Guthaben As Integer = 20)
        Directory.CreateDirectory(Daten)
        Dim ini As New torrelix.IniSettings(Me.Ini, Ordner & "\")
        ini.VerzeichnisPfad = Daten
        ini.User = "anna"
        ini.Password = "geheim"
        LogPfad = ini.LogPfad
        Directory.CreateDirectory(SmsOrdner)
        File.WriteAllLines(Path.Combine(SmsOrdner, "konten.txt"), {"anna;geheim;" & Guthaben})
        File.Delete(Path.Combine(SmsOrdner, "ausgang.txt"))
    End Sub

    Public Function Einstellungen() As torrelix.IniSettings
        Return New torrelix.IniSettings(Ini, LogPfad)
    End Function

    Public Function Datenbank() As torrelix.SQLiteArbeit
        Return New torrelix.SQLiteArbeit(Ini, LogPfad)
    End Function

    ''' <summary>The main window as LoginForm opens it after a login.</summary>
    Public Function Hauptfenster() As torrelix.MainForm
        Dim m As New torrelix.MainForm(Ini, PartnerIni, LogPfad)
        m.Show()
        Application.DoEvents()
        Return m
    End Function

    Public Shared Function Ausgang() As String()
        Dim datei As String = Path.Combine(SmsOrdner, "ausgang.txt")
        If Not File.Exists(datei) Then Return New String() {}
        Return File.ReadAllLines(datei)
    End Function

    Public Shared Function Guthaben() As String
        Return File.ReadAllText(Path.Combine(SmsOrdner, "konten.txt")).Trim.Split(";"c)(2)
    End Function

End Class
