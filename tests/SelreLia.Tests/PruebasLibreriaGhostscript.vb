''' <summary>
''' The calls' failure value, which every window hands to comprobarerror.
''' </summary>
Public Class PruebasLibreriaGhostscript
    Inherits Prueba

    <Fact>
    Public Sub FallanSinLibreriaSinInstanciaOConUnArchivoDanado()
        ' The path does not exist, so nothing loads and each call after it reports failure with 0.
        Assert.Equal(0, iniciarlib("/no/existe/libgs.so", 1))
        Assert.Equal(0, aniadirarglib("-dBATCH"))
        Assert.Equal(0, ejecutarlib())
        Assert.Equal(0, finalizarlib(1))

        NuevaCarpeta()
        Dim danado As String = IO.Path.Combine(Carpeta, "danado.pdf")
        ' The file is PostScript with an unknown operator, so Ghostscript stops with an error.
        IO.File.WriteAllText(danado, "%!PS" & vbLf & "noexisteoperador" & vbLf)
        Assert.Equal(1, iniciarlib(Libreria, 1))
        For Each arg As String In {"-dNOPAUSE", "-sDEVICE=pdfwrite", "-dBATCH", "-sOUTPUTFILE=" & IO.Path.Combine(Carpeta, "salida.pdf"), danado}
            Assert.Equal(1, aniadirarglib(arg))
        Next
        Assert.NotEqual(1, ejecutarlib())
        Assert.Equal(1, finalizarlib(1))
        ' finalizarlib dropped the argument list, so adding fails again.
        Assert.Equal(0, aniadirarglib("-dBATCH"))
    End Sub
End Class
