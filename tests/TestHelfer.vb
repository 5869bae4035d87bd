<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>A fresh temporary folder for one test; path ends with a backslash as the program's paths do.</summary>
Public Module TestHelfer
    Public Function NeuerOrdner() As String
        Dim ordner As String = Path.Combine(Path.GetTempPath(), "torrelix-test-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(ordner)
        Return ordner
    End Function
End Module
