Public Class PruebasVentanaConcatenarArchivos
    Inherits Prueba

    Private Function Lista(ByVal v As VentanaConcatenarArchivos) As String
        Dim nombres As String = ""
        EnUI(Sub() nombres = String.Join(" ", v.ListaArchivosConcatenar.Items.Cast(Of ListViewItem).Select(Function(i) IO.Path.GetFileName(i.Text))))
        Return nombres
    End Function

    Private Sub Soltar(ByVal lista As ListView, ByVal efecto As DragDropEffects, ByVal x As Integer, ByVal y As Integer, ParamArray archivos() As String)
        Evento(lista, "OnDragDrop", New DragEventArgs(New DataObject(DataFormats.FileDrop, archivos), 0, x, y, efecto, efecto))
    End Sub

    ''' <summary>
    ''' Drags rows 1 and 2, selected, onto the row destino.
    ''' </summary>
    Private Sub Arrastrar(ByVal v As VentanaConcatenarArchivos, ByVal destino As Integer)
        Dim punto As Point
        EnUI(Sub()
                 Dim lista As ListView = v.ListaArchivosConcatenar
                 lista.SelectedItems.Clear()
                 lista.Items(1).Selected = True
                 lista.Items(2).Selected = True
                 v.GetType.GetField("items_seleccionados", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(v, lista.SelectedItems)
                 Dim fila As Rectangle = lista.GetItemRect(destino)
                 punto = lista.PointToScreen(New Point(fila.X + 5, fila.Y + fila.Height \ 2))
             End Sub)
        Soltar(v.ListaArchivosConcatenar, DragDropEffects.Move, punto.X, punto.Y)
    End Sub

    <Fact>
    Public Sub LosArchivosSoltadosSeUnenEnElOrdenDeLaLista()
        Preparar()
        Dim v As VentanaConcatenarArchivos = Abrir(Of VentanaConcatenarArchivos)(Principal.ConcatenarArchivos)
        Soltar(v.ListaArchivosConcatenar, DragDropEffects.Copy, 0, 0, Documento("dos.pdf", True, "DOS", "TRES"), Documento("uno.ps", False, "UNO"))
        Pulsar(v.BotonConcatenar)
        Dim salida As String = IO.Path.Combine(Carpeta, "unidos.pdf")
        Elegir(salida)
        Assert.Equal(salida & vbCrLf & "was created succesfully", Mensaje())
        Assert.Equal("DOS TRES UNO", Palabras(salida))
        Cerrar(v)
        ' The join window is modal: the main window shows again once its loop ends, after Close.
        Hasta(Function() Principal.Visible, "ventana principal tras el diálogo")
    End Sub

    ''' <summary>
    ''' Pasting, from another program or this one, and dropping take only new .pdf and .ps files;
    ''' dragged items land before the item they are dropped on, the bin removes them, the arrows sort
    ''' and the cleaner empties the list.
    ''' </summary>
    <Fact>
    Public Sub LaListaFiltraMueveBorraYOrdena()
        Preparar()
        Dim v As VentanaConcatenarArchivos = Abrir(Of VentanaConcatenarArchivos)(Principal.ConcatenarArchivos)
        Dim ruta As Func(Of String, String) = Function(n) IO.Path.Combine(Carpeta, n)
        ' A list copied in another program, as a file manager offers it. It comes first: once this
        ' process has put a list on the clipboard, Mono fails to read one from another program.
        IO.File.WriteAllText(ruta("lista"), "file://" & ruta("a.pdf") & vbCrLf & "file://" & ruta("notas.txt") & vbCrLf)
        Ejecutar("sh", "-c ""xclip -selection clipboard -t text/uri-list -i lista >/dev/null 2>&1""")
        ' xclip's process in the background takes the clipboard a moment after the command returns.
        Hasta(Function() Ejecutar("xclip", "-o -selection clipboard -t TARGETS").Contains("text/uri-list"), "xclip")
        Evento(v.ListaArchivosConcatenar, "OnKeyDown", New KeyEventArgs(Keys.Control Or Keys.V))
        Assert.Equal("a.pdf", Lista(v))
        EnUI(Sub() Clipboard.SetFileDropList(New Specialized.StringCollection From {ruta("a.pdf"), ruta("b.PS"), ruta("notas.txt"), ruta("sinextension")}))
        Evento(v.ListaArchivosConcatenar, "OnKeyDown", New KeyEventArgs(Keys.Control Or Keys.V))
        Assert.Equal("a.pdf b.PS", Lista(v))
        Soltar(v.ListaArchivosConcatenar, DragDropEffects.Copy, 0, 0, ruta("a.pdf"), ruta("c.pdf"), ruta("d.pdf"), ruta("e.pdf"))
        Assert.Equal("a.pdf b.PS c.pdf d.pdf e.pdf", Lista(v))

        Arrastrar(v, 4)
        Assert.Equal("a.pdf d.pdf b.PS c.pdf e.pdf", Lista(v))
        ' Dropped on the last of them, the dragged rows stay where they are.
        Arrastrar(v, 2)
        Assert.Equal("a.pdf d.pdf b.PS c.pdf e.pdf", Lista(v))

        EnUI(Sub() v.ListaArchivosConcatenar.Items(0).Selected = True)
        Soltar(v.ListaBorrar, DragDropEffects.Move, 0, 0)
        Assert.Equal("d.pdf b.PS c.pdf e.pdf", Lista(v))

        EnUI(AddressOf v.BotonOrdenacion.PerformClick)
        Assert.Equal("e.pdf d.pdf c.pdf b.PS", Lista(v))
        EnUI(AddressOf v.BotonOrdenacion.PerformClick)
        Assert.Equal("b.PS c.pdf d.pdf e.pdf", Lista(v))
        EnUI(AddressOf v.BotonBorrarLista.PerformClick)
        Assert.Equal("", Lista(v))
        Cerrar(v)
    End Sub
End Class
