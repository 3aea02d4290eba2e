''' <summary>
''' Tests the multi-page TIFF window: a three-page PDF becomes one TIFF whose every frame is checked
''' for size, resolution and compression, with messages in Spanish under the es-ES culture. The
''' second test tries three bad inputs in turn and checks that each gets its own message and that no
''' TIFF is written.
''' </summary>
Public Class PruebasVentanaGenerarTiff
    Inherits Prueba

    <Fact>
    Public Sub TodasLasPaginasVanAUnTif()
        Preparar("es-ES")
        Dim v As VentanaGenerarTiff = Abrir(Of VentanaGenerarTiff)(Principal.Button2)
        Dim pdf As String = Documento("doc.pdf", True, "UNO", "DOS", "TRES")
        Dim tif As String = IO.Path.Combine(Carpeta, "doc.tif")
        EnUI(Sub()
                 v.TextBox1.Text = pdf
                 v.ComboBox1.SelectedItem = "tifflzw"
                 v.ComboBox2.SelectedItem = "100"
             End Sub)
        Pulsar(v.Button2)
        Elegir(tif)
        Pulsar(v.Button3)
        Assert.Equal(tif & vbCrLf & "ha sido creado con éxito", Mensaje())
        ' Three frames, one per page, each 200x100 at the chosen resolution of 100 with LZW
        ' compression from tifflzw.
        Assert.Equal("200x100 100 LZW;200x100 100 LZW;200x100 100 LZW;", Ejecutar("identify", "-format ""%wx%h %x %C;"" " & tif))
        Cerrar(v)
        Assert.True(Principal.Visible)
    End Sub

    <Fact>
    Public Sub SinArchivoConUnoQueNoExisteOQueNoEsPdfAvisaYNoTrabaja()
        Preparar()
        Dim v As VentanaGenerarTiff = Abrir(Of VentanaGenerarTiff)(Principal.Button2)
        Dim ps As String = Documento("doc.pdf", False, "UNO")
        Pulsar(v.Button3)
        Assert.Equal("File not especified.", Mensaje())
        EnUI(Sub()
                 v.TextBox1.Text = "/no/existe.pdf"
                 ' An output path is set here so that only the input is at fault.
                 v.TextBox2.Text = IO.Path.Combine(Carpeta, "doc.tif")
             End Sub)
        Pulsar(v.Button3)
        Assert.Equal("/no/existe.pdf does not exist.", Mensaje())
        EnUI(Sub() v.TextBox1.Text = ps)
        Pulsar(v.Button3)
        Assert.Equal(ps & " is not a valid file.", Mensaje())
        Assert.Equal("SelreLia (Ready)", v.Text)
        Assert.False(IO.File.Exists(IO.Path.Combine(Carpeta, "doc.tif")))
        Cerrar(v)
    End Sub
End Class
