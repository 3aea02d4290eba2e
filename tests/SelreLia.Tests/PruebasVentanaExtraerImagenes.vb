''' <summary>
''' Runs the image-extraction window end to end on a three-page PDF: fields are set on the UI
''' thread, the start button is pressed, and the test checks the success message, which PNG files
''' appear and the format and size of the first. Closing the window must leave the main window
''' visible.
''' </summary>
Public Class PruebasVentanaExtraerImagenes
    Inherits Prueba

    ''' <summary>
    ''' A reversed range gives each of its pages and an open range none.
    ''' </summary>
    <Fact>
    Public Sub CadaPaginaDeLaListaVaASuImagen()
        Preparar()
        Dim v As VentanaExtraerImagenes = Abrir(Of VentanaExtraerImagenes)(Principal.Button4)
        Dim pdf As String = Documento("doc.pdf", True, "UNO", "DOS", "TRES")
        EnUI(Sub()
                 v.TextBox1.Text = pdf
                 v.TextBox2.Text = Carpeta
                 v.TextBox3.Text = "3-2, 5-"
                 v.ComboBox1.SelectedItem = "png"
                 v.ComboBox2.SelectedItem = "png16m"
                 v.ComboBox3.SelectedItem = "150"
             End Sub)
        Pulsar(v.Button3)
        Assert.Equal("The task ended succesfully", Mensaje())
        Dim imagenes As String() = IO.Directory.GetFiles(Carpeta, "*.png").Select(Function(f) IO.Path.GetFileName(f)).OrderBy(Function(f) f).ToArray
        ' Names are the page number padded to ten digits followed by the source file name.
        Assert.Equal({"0000000002doc.pdf.png", "0000000003doc.pdf.png"}, imagenes)
        Assert.Equal("PNG 300x150", Ejecutar("identify", "-format ""%m %wx%h"" " & IO.Path.Combine(Carpeta, imagenes(0))))
        Cerrar(v)
        Assert.True(Principal.Visible)
    End Sub
End Class
