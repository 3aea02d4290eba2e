''' <summary>
''' Checks that the text-extraction window writes a two-page PDF's words to a chosen .txt file and
''' reports success; the regex allows any whitespace around and between the two words.
''' </summary>
Public Class PruebasVentanaExtraerTexto
    Inherits Prueba

    <Fact>
    Public Sub ElTextoDeLasPaginasVaAUnTxt()
        Preparar()
        Dim v As VentanaExtraerTexto = Abrir(Of VentanaExtraerTexto)(Principal.Button6)
        EnUI(Sub() v.TextBox1.Text = Documento("doc.pdf", True, "HOLA", "MUNDO"))
        Pulsar(v.Button2)
        Dim txt As String = IO.Path.Combine(Carpeta, "doc.txt")
        Elegir(txt)
        Assert.Equal(txt & vbCrLf & "was created succesfully", Mensaje())
        Assert.Matches("^\s*HOLA\s+MUNDO\s*$", IO.File.ReadAllText(txt))
        Cerrar(v)
        Assert.True(Principal.Visible)
    End Sub
End Class
