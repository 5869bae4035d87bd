''' <summary>
''' Supplies a logo image, preferring a file in a configured folder and falling back to the embedded
''' resource logo. The constructor initializes the tools library and log path, then stores the
''' folder. Each read of LogoDatei searches the folder and loads the file again.
''' </summary>
Public Class LogoLaden
  Private _logoPfad As String
  Public Sub New(ByVal LogoPFad As String, ByVal logpfad As String)
    tools.Lizenztool.InitializeDLL("YOUR_LICENSE_KEY")
    tools.Logger.LogPfadFestlegen(logpfad)
    Me._logoPfad = LogoPFad
  End Sub
  Public ReadOnly Property LogoDatei() As Image
    Get
      Return _logodatei()
    End Get
  End Property
  Private Function _logodatei() As Image
    Dim tmp As String
    ' An empty result fails File.Exists, which selects the resource logo.
    tmp = FindeLogoDatei(_logoPfad)
    If System.IO.File.Exists(tmp) Then
      Dim h As Integer() = HoleSize(tmp)
      ' Read through a managed stream, which also finds the file where only the runtime maps the
      ' path's backslashes.
      Return Image.FromStream(New System.IO.MemoryStream(System.IO.File.ReadAllBytes(tmp)))
    Else
      Return My.Resources.Logo
    End If
  End Function
  Private Function HoleSize(ByVal Bild As String) As Object
    ' Index 0 holds the height and index 1 the width; both stay 0 if the bitmap cannot be opened.
    Dim hoehe_breite(1) As Integer
    Try
      Dim grafik As New Bitmap(Bild)
      hoehe_breite(0) = grafik.Height
      hoehe_breite(1) = grafik.Width
      grafik.Dispose()
      Return hoehe_breite
    Catch ex As Exception
      Return hoehe_breite
    End Try
  End Function

  Private Function FindeLogoDatei(ByVal path As String) As Object

    ' The checks run gif, jpg, bmp and each hit overwrites the last, so with both logo.gif and
    ' logo.bmp present, logo.bmp is used.
    Dim logo As String = ""
    Try
      If System.IO.File.Exists(path & "\logo.gif") Then
        logo = path & "\logo.gif"
      End If
      If System.IO.File.Exists(path & "\logo.jpg") Then
        logo = path & "\logo.jpg"
      End If
      If System.IO.File.Exists(path & "\logo.bmp") Then
        logo = path & "\logo.bmp"
      End If
      Return logo
    Catch ex As Exception
      MessageBox.Show("Logofehler " & logo)
      logo = ""
      Return logo
    End Try
  End Function

End Class
