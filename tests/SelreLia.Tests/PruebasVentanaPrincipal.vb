''' <summary>
''' Tests the main window's start-up from the cfg file in the test folder: a valid cfg opens the
''' main window straight away, with button texts in the culture it was started with, and an unusable
''' cfg is deleted and the library path is asked for again. Textos reads the captions on the UI
''' thread, joined with "|" in a fixed order.
''' </summary>
Public Class PruebasVentanaPrincipal
    Inherits Prueba

    Private Function Textos(ByVal v As VentanaPrincipal) As String
        Dim t As String = ""
        EnUI(Sub() t = String.Join("|", v.ConcatenarArchivos.Text, v.Button1.Text, v.Button2.Text, v.Button3.Text, v.Button4.Text, v.Button6.Text, v.Button5.Text))
        Return t
    End Function

    <Fact>
    Public Sub ArrancaConUnCfgValidoEnInglesYEnCastellano()
        ' The cfg gets this process's bitness: IntPtr.Size is 8 bytes in a 64-bit process, giving
        ' "64".
        NuevaCarpeta(Libreria, (IntPtr.Size * 8).ToString)
        Arrancar("en-US")
        Esperar("VentanaPrincipal")
        Assert.Equal("I wish to concatenate several files into one|I wish to create a new file from a part of another one|" &
                     "I wish to create a tiff multi image file from a pdf file|I wish extract pages as individual documents|" &
                     "I wish to extract pages as individual images|I wish to extract the text from the file|About...", Textos(Principal))
        Assert.Equal(Libreria, Principal.ruta_ghostscript)

        Arrancar("es-ES")
        Esperar("VentanaPrincipal")
        Assert.Equal("Deseo concatenar varios ficheros en uno|Deseo crear un nuevo fichero de una parte de otro|" &
                     "Deseo crear un fichero tiff multi imagen desde un fichero pdf|Deseo extraer páginas como documentos individuales|" &
                     "Deseo extraer páginas como imágenes individuales|Deseo extraer el texto del fichero|Acerca de...", Textos(Principal))
    End Sub

    ''' <summary>
    ''' A cfg whose library is gone, or whose second line is another bitness, is deleted and the
    ''' question comes again; the answer is written back with this process's bitness.
    ''' </summary>
    <Theory>
    <InlineData("/no/existe/libgs.so", "")>
    <InlineData("", "16")>
    Public Sub UnCfgQueNoValeSeBorraYSePreguntaOtraVez(ByVal ruta As String, ByVal bits As String)
        ' An empty argument means the valid value, so each case spoils only one line of the cfg.
        NuevaCarpeta(If(ruta = "", Libreria, ruta), If(bits = "", (IntPtr.Size * 8).ToString, bits))
        Arrancar("en-US")
        Esperar("DialogForm")
        ' The cfg is already gone while the dialog waits for an answer.
        Assert.False(IO.File.Exists(IO.Path.Combine(Carpeta, "SelreLia.cfg")))
        Elegir(Libreria)
        Esperar("VentanaPrincipal")
        EnUI(Sub() Principal.Refresh())
        ' The rewritten cfg holds exactly two lines: the library path, then the bitness.
        Assert.Equal({Libreria, (IntPtr.Size * 8).ToString}, IO.File.ReadAllLines(IO.Path.Combine(Carpeta, "SelreLia.cfg")))
        Assert.Equal(Libreria, Principal.ruta_ghostscript)
    End Sub
End Class
