''' <summary>
''' Tests the window that copies a page range into a new PDF: with pages 2 to 3 of a four-page file,
''' the saved result holds only DOS TRES. A second test shows that a missing or nonexistent input is
''' refused with a message and leaves the title at Ready.
''' </summary>
Public Class PruebasVentanaExtraerParteArchivo
    Inherits Prueba

    <Fact>
    Public Sub LasPaginasPedidasVanAUnPdfNuevo()
        Preparar()
        Dim v As VentanaExtraerParteArchivo = Abrir(Of VentanaExtraerParteArchivo)(Principal.Button1)
        Dim pdf As String = Documento("doc.pdf", True, "UNO", "DOS", "TRES", "CUATRO")
        EnUI(Sub()
                 v.TextBox1.Text = pdf
                 v.NumericUpDown1.Value = 2
                 v.NumericUpDown2.Value = 3
             End Sub)
        Pulsar(v.Button2)
        Dim salida As String = IO.Path.Combine(Carpeta, "parte.pdf")
        Elegir(salida)
        Assert.Equal(salida & vbCrLf & "was created succesfully", Mensaje())
        Assert.Equal("DOS TRES", Palabras(salida))
        Cerrar(v)
        Assert.True(Principal.Visible)
    End Sub

    <Fact>
    Public Sub SinArchivoOConUnoQueNoExisteAvisaYNoTrabaja()
        Preparar()
        Dim v As VentanaExtraerParteArchivo = Abrir(Of VentanaExtraerParteArchivo)(Principal.Button1)
        Pulsar(v.Button2)
        Assert.Equal("File not especified.", Mensaje())
        ' A path that cannot exist gets a different message from an empty one.
        EnUI(Sub() v.TextBox1.Text = "/no/existe.pdf")
        Pulsar(v.Button2)
        Assert.Equal("/no/existe.pdf does not exist.", Mensaje())
        Assert.Equal("SelreLia (Ready)", v.Text)
        Cerrar(v)
    End Sub
End Class
