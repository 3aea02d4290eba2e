''' <summary>
''' Tests the page-extraction window, which writes each listed page of a four-page PDF to its own
''' file in a chosen folder. Extraer sets the source and the page list, picks the output folder and
''' starts the job. Salidas then reports each output's name and words. The last test checks that a
''' running job blocks closing and restarting.
''' </summary>
Public Class PruebasVentanaExtraerPaginas
    Inherits Prueba

    Private Function Extraer(ByVal paginas As String) As VentanaExtraerPaginas
        Preparar()
        Dim v As VentanaExtraerPaginas = Abrir(Of VentanaExtraerPaginas)(Principal.Button3)
        Dim pdf As String = Documento("doc.pdf", True, "UNO", "DOS", "TRES", "CUATRO")
        ' The folder is created first, so Elegir points at an existing directory.
        IO.Directory.CreateDirectory(IO.Path.Combine(Carpeta, "salida"))
        EnUI(Sub()
                 v.TextBox1.Text = pdf
                 v.TextBox3.Text = paginas
             End Sub)
        Pulsar(v.Button2)
        Elegir(IO.Path.Combine(Carpeta, "salida"))
        Pulsar(v.Button3)
        Return v
    End Function

    Private Function Salidas() As String
        ' Sorted so the result does not depend on the order in which the files are listed.
        Return String.Join(" ", IO.Directory.GetFiles(IO.Path.Combine(Carpeta, "salida")).Select(Function(f) IO.Path.GetFileName(f) & "=" & Palabras(f)).OrderBy(Function(f) f))
    End Function

    <Fact>
    Public Sub CadaPaginaDeLaListaVaASuPdf()
        Dim v As VentanaExtraerPaginas = Extraer("1,3-2")
        Assert.Equal("The task ended succesfully", Mensaje())
        Assert.Equal("0000000001doc.pdf=UNO 0000000002doc.pdf=DOS 0000000003doc.pdf=TRES", Salidas())
        Cerrar(v)
        Assert.True(Principal.Visible)
    End Sub

    ''' <summary>
    ''' Open ranges, entries with two dashes and empty entries give no page; spaces are dropped.
    ''' </summary>
    <Fact>
    Public Sub LaListaDePaginasSaltaRangosAbiertosYGuionesRepetidos()
        ' Only "4 " survives: with its space dropped it gives page 4.
        Dim v As VentanaExtraerPaginas = Extraer("3-, -1, 2--4,,4 ,")
        Assert.Equal("The task ended succesfully", Mensaje())
        Assert.Equal("0000000004doc.pdf=CUATRO", Salidas())
        Cerrar(v)
    End Sub

    <Fact>
    Public Sub MientrasTrabajaNoSeCierraNiEmpiezaOtraVez()
        Dim v As VentanaExtraerPaginas = Extraer("1-600")
        Hasta(Function() Trabajando(v), "inicio del trabajo")
        Lanzar(AddressOf v.Close)
        Assert.Equal("Please wait that I've finnished my work, please.", Mensaje())
        Pulsar(v.Button3)
        Assert.Equal("Please wait that I've finnished my work, please.", Mensaje())
        ' The refused restart started no second job: one success message follows, and the window
        ' stays open until Cerrar disposes it.
        Assert.Equal("The task ended succesfully", Mensaje())
        Assert.True(v.Visible)
        Cerrar(v)
        Assert.True(v.IsDisposed)
    End Sub
End Class
