' Lets the user build an ordered list of PS and PDF files and join them into one PDF through
' Ghostscript. Files enter the list when they are dropped from outside or pasted with Ctrl+V, and
' both ways pass through ActualizarLista, which keeps only .ps and .pdf names. Items are reordered
' by dragging them within the list and removed by dropping them on ListaBorrar. BotonConcatenar
' starts a worker thread that runs ConcatenarArchivos, which hands the list in order to the
' Ghostscript calls and checks each return code with comprobarerror. The Trabajando flag is shared
' by the UI thread and that worker, and it blocks edits and closing while a join runs.
Imports System.Timers
Imports System.Threading
Public Class VentanaConcatenarArchivos
    Inherits System.Windows.Forms.Form
    Private Sub Final()
    End Sub
    Private Sub VentanaConcatenarArchivos_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Shows the main window again once this one has closed.
        VentanaPrincipal.Show()
    End Sub
    Dim ayuda As New Label
    Dim numero_archivo As Integer = 1
    ''' <summary>
    ''' True when the next press of BotonOrdenacion sorts descending; BotonOrdenacion_Click flips it
    ''' together with the arrow image.
    ''' </summary>
    Dim flechasparriba As Boolean
    ''' <summary>
    ''' Holds the selection captured when a drag starts inside the list; the Move branch of the drop
    ''' handler reads the dragged texts from it.
    ''' </summary>
    Dim items_seleccionados As ListView.SelectedListViewItemCollection
    ''' <summary>
    ''' Holds the Ghostscript path, copied from the main window just before the worker starts, so
    ''' the worker reads it from this form.
    ''' </summary>
    Dim ruta_ghostscript As String
    Dim subproceso As New System.Threading.Thread(AddressOf ConcatenarArchivos)
    ''' <summary>
    ''' True from the press of BotonConcatenar until ConcatenarArchivos finishes.
    ''' </summary>
    Dim Trabajando As Boolean
    Dim Idio As Idiomas
    ''' <summary>
    ''' Holds either language object. It is declared as Object, so each sz member is resolved at run
    ''' time, and both language classes must offer the same member names.
    ''' </summary>
    Dim idiom As Object
    Private Sub VentanaConcatenarArchivos_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Cancelling the close keeps the form alive until the join ends, together with the
        ' controls the worker thread still reads.
        If Trabajando Then
            MsgBox(idiom.szEspere, , idiom.szTodavia)
            e.Cancel = True
        End If
    End Sub

    Private Sub VentanaConcatenarArchivos_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.GotFocus
        ' Sends focus to the list, so that Ctrl+V and other keys reach
        ' ListaArchivosConcatenar_KeyDown.
        ListaArchivosConcatenar.Focus()
    End Sub

    Private Sub VentanaConcatenarArchivos_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Idio = New Idiomas
        ' Picks the language object once, and every caption and message below is read from it.
        If Idio.encastellano Then
            idiom = New IdiomasSpanish
        Else
            idiom = New IdiomasEnglish
        End If
        ' Turns off the cross-thread check, which lets ConcatenarArchivos set the title and read
        ' the list from its worker thread without an exception.
        Control.CheckForIllegalCrossThreadCalls = False
        ListaArchivosConcatenar.Columns.Item(0).Text = idiom.szEncabezadoColumna
        Trabajando = False
        Me.Text = idiom.szTituloReady
        ayuda.BorderStyle = BorderStyle.Fixed3D
        ayuda.Size = New System.Drawing.Size(272, 72)
        ayuda.Location = New System.Drawing.Point(8, 80)
        Me.HelpButton = True
        Dim tool1 As ToolTip = New ToolTip()
        tool1.SetToolTip(Me.BotonOrdenacion, idiom.szTTPulsaOrdenar)
        Dim tool2 As ToolTip = New ToolTip()
        tool2.SetToolTip(Me.BotonBorrarLista, idiom.szTTPulsaBorrar)
        Dim tool3 As ToolTip = New ToolTip()
        tool3.SetToolTip(Me.BotonConcatenar, idiom.szTTPulsaUnir)
        Dim tool4 As ToolTip = New ToolTip()
        tool4.SetToolTip(Me.ListaBorrar, idiom.szTTArrastrarBorrar)
        Dim tool5 As ToolTip = New ToolTip()
        tool5.SetToolTip(Me.ListaArchivosConcatenar, idiom.szTTArrastrarArchivo)

        AjustarTamanos()
        flechasparriba = True
        ' The list starts unsorted, so files stay in the order they were added.
        ListaArchivosConcatenar.Sorting = SortOrder.None

    End Sub

    ''' <summary>
    ''' Fills the client area with the list, except for a 46-pixel strip on the left, and keeps the
    ''' column 8 pixels narrower than the list. For a client area 300 wide, the list is 254 wide at
    ''' X 46 and the column is 246 wide.
    ''' </summary>
    Private Sub AjustarTamanos()
        ListaArchivosConcatenar.Height = Me.DisplayRectangle.Height
        ListaArchivosConcatenar.Width = Me.DisplayRectangle.Width - 46
        ListaArchivosConcatenar.Columns.Item(0).Width = Me.DisplayRectangle.Width - 54
        Dim nuevalocali As Point
        nuevalocali.X = 46
        nuevalocali.Y = 0
        ListaArchivosConcatenar.Location = nuevalocali
    End Sub
    Private Sub VentanaConcatenarArchivos_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        AjustarTamanos()
    End Sub

    ''' <summary>
    ''' Handles two kinds of drop, told apart by the effect set in DragEnter: files from outside
    ''' arrive with Copy, while a drag started in ItemDrag offers only Move.
    ''' </summary>
    Private Sub ListaArchivosConcatenar_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles ListaArchivosConcatenar.DragDrop
        If Trabajando Then
            MsgBox(idiom.szEspere, , idiom.szTodavia)
            Exit Sub
        End If
        If (e.Effect And DragDropEffects.Copy) <> 0 Then

            Dim objeto As DataObject = e.Data
            ' The names are read as the array that a drop holds: Mono's GetFileDropList fails on it.
            Dim nuevos As New Specialized.StringCollection
            nuevos.AddRange(objeto.GetData(DataFormats.FileDrop))
            ActualizarLista(nuevos)

        ElseIf (e.Effect And DragDropEffects.Move) <> 0 Then

            Dim firstSelected As String = ""
            Dim newTopIndex, HighlightIndexFinal, vItemsCountFinal As Integer
            Dim currentTopItem As String
            ' Remembers the scrolled view so it can be restored after the list is rebuilt.
            currentTopItem = ListaArchivosConcatenar.TopItem.Text
            newTopIndex = ListaArchivosConcatenar.TopItem.Index
            Dim textos_seleccionados As New Collections.Specialized.StringCollection
            For Each item As ListViewItem In items_seleccionados
                textos_seleccionados.Add(item.Text)
                If textos_seleccionados.Count = 1 Then
                    firstSelected = item.Text
                End If
            Next
            HighlightIndexFinal = 0
            Dim pulse_punto As Point
            pulse_punto.X = e.X
            Dim punto_primer As Rectangle = ListaArchivosConcatenar.GetItemRect(0)
            pulse_punto.Y = e.Y
            ' Drop coordinates arrive in screen space. X is then fixed at 50, so GetItemAt finds
            ' the row under the pointer wherever along that row the drop happened.
            Dim punto_pulse_local As Point = ListaArchivosConcatenar.PointToClient(pulse_punto)
            punto_pulse_local.X = 50
            Dim punto_raton_global As Point
            punto_raton_global.X = Control.MousePosition.X
            punto_raton_global.Y = Control.MousePosition.Y
            Dim punto_raton_local As Point = ListaArchivosConcatenar.PointToClient(punto_raton_global)
            Dim pulsada As ListViewItem = ListaArchivosConcatenar.GetItemAt(punto_pulse_local.X, punto_pulse_local.Y)

            ' HighlightIndexFinal is the index the dragged items go in front of: the row under the
            ' pointer, 0 when the pointer is above the first row, or the end of the list below the
            ' last row.
            If Not pulsada Is Nothing Then
                HighlightIndexFinal = pulsada.Index
            Else
                If punto_raton_local.Y <= punto_primer.Y Then
                    HighlightIndexFinal = 0
                Else
                    HighlightIndexFinal = ListaArchivosConcatenar.Items.Count
                End If
            End If
            vItemsCountFinal = ListaArchivosConcatenar.Items.Count
            Dim items_selecc As ListView.SelectedListViewItemCollection
            items_selecc = ListaArchivosConcatenar.SelectedItems
            Dim elemento As ListViewItem
            Dim elementosborrados As Integer = 0
            For Each elemento In items_selecc
                ' Counts the dragged items that sat before the target, because removing them moves
                ' the target that many places up. Removing them moves the later dragged items up
                ' too, so the count so far is added back to their index.
                If HighlightIndexFinal > elemento.Index + elementosborrados Then
                    elementosborrados = elementosborrados + 1
                End If
                elemento.Remove()
            Next
            Dim vItemsCount = ListaArchivosConcatenar.Items.Count
            Dim listaarchivos As New Collections.Specialized.StringCollection
            Dim i As Integer = 0
            Dim cuenta As Integer = 0
            ' Rebuilds the list as the items before the target, then the dragged items, then the
            ' rest. Example: with A B C D E, dropping B and C on E gives HighlightIndexFinal 4 and
            ' elementosborrados 2, and the remaining A D E yield A D, then B C, then E, so the
            ' result is A D B C E.
            While i < (HighlightIndexFinal - elementosborrados) And i < vItemsCountFinal And i < vItemsCount
                listaarchivos.Add(ListaArchivosConcatenar.Items.Item(i).Text)
                i = i + 1
                cuenta = cuenta + 1
            End While
            i = 0
            While i < textos_seleccionados.Count And cuenta < vItemsCountFinal
                listaarchivos.Add(textos_seleccionados.Item(i))
                i = i + 1
            End While
            While cuenta < ListaArchivosConcatenar.Items.Count
                listaarchivos.Add(ListaArchivosConcatenar.Items.Item(cuenta).Text)
                cuenta = cuenta + 1
            End While
            ' The rebuilt order replaces all items, and with Sorting left at None they keep this
            ' order.
            ListaArchivosConcatenar.Items.Clear()
            i = 0
            While i < listaarchivos.Count
                ListaArchivosConcatenar.Items.Add(listaarchivos.Item(i))
                i = i + 1
            End While
            ' Restores the scroll position. If the old top row was the first dragged item, the old
            ' top index is reused. Otherwise the old top row stays on top, unless that would hide
            ' the first dragged item, which is then scrolled to the top.
            If ListaArchivosConcatenar.FindItemWithText(currentTopItem).Index = ListaArchivosConcatenar.FindItemWithText(firstSelected).Index Then
                ListaArchivosConcatenar.TopItem = ListaArchivosConcatenar.Items.Item(newTopIndex)
            Else
                ListaArchivosConcatenar.TopItem = ListaArchivosConcatenar.FindItemWithText(currentTopItem)
                If ListaArchivosConcatenar.TopItem.Index > ListaArchivosConcatenar.FindItemWithText(firstSelected).Index Then
                    ListaArchivosConcatenar.TopItem = ListaArchivosConcatenar.FindItemWithText(firstSelected)
                End If
            End If
        End If
    End Sub

    Private Sub ListaArchivosConcatenar_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles ListaArchivosConcatenar.DragEnter
        ' Accepting whatever effect the source allows is what lets DragDrop tell a Copy drop from
        ' outside apart from an internal Move drag.
        e.Effect = e.AllowedEffect
    End Sub

    Private Sub ListaArchivosConcatenar_ItemDrag(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemDragEventArgs) Handles ListaArchivosConcatenar.ItemDrag
        ' Keeps the selection for the drop handler and starts a drag that offers only Move.
        items_seleccionados = ListaArchivosConcatenar.SelectedItems
        Me.DoDragDrop(items_seleccionados, DragDropEffects.Move)
    End Sub

    Private Sub ListaArchivosConcatenar_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ListaArchivosConcatenar.KeyDown
        ' Modifiers must equal Control alone, so Ctrl+Shift+V or Ctrl+Alt+V does nothing.
        If e.KeyCode = Keys.V AndAlso e.Modifiers = Keys.Control Then
            If Trabajando Then
                MsgBox(idiom.szEspere, , idiom.szTodavia)
                Exit Sub
            End If
            If Clipboard.ContainsFileDropList Then
                Dim nuevos As Collections.Specialized.StringCollection
                nuevos = Clipboard.GetFileDropList
                ' Mono gives no list copied in another program, only its text: one file:// address a line.
                If nuevos Is Nothing Then
                    nuevos = New Collections.Specialized.StringCollection
                    For Each linea As String In Clipboard.GetText.Split(New Char() {vbCr(0), vbLf(0)}, StringSplitOptions.RemoveEmptyEntries)
                        nuevos.Add(If(linea.StartsWith("file://"), New Uri(linea).LocalPath, linea))
                    Next
                End If
                ActualizarLista(nuevos)
            End If

        End If

    End Sub
    ''' <summary>
    ''' Appends each name that has a .ps or .pdf extension, in any letter case, and is not in the
    ''' list yet. Other names, and names without an extension, are skipped without a message.
    ''' </summary>
    Private Sub ActualizarLista(ByVal nu As Collections.Specialized.StringCollection)
        For Each archivo As String In nu
            Dim extension As String = IO.Path.GetExtension(archivo)

            Dim it As ListViewItem
            ' FindItemWithText returns the first item whose text begins with the name, so the
            ' exact comparison below tells a real duplicate apart from an item whose name only
            ' starts the same way.
            it = ListaArchivosConcatenar.FindItemWithText(archivo)
            If it Is Nothing Then
                If Not extension = Nothing And Not extension = String.Empty Then
                    extension = extension.ToUpper
                    If extension = ".PS" Or extension = ".PDF" Then
                        ListaArchivosConcatenar.Items.Add(archivo)
                    End If
                End If
            Else
                If Not it.Text = archivo Then
                    If Not extension = Nothing And Not extension = String.Empty Then
                        extension = extension.ToUpper
                        If extension = ".PS" Or extension = ".PDF" Then
                            ListaArchivosConcatenar.Items.Add(archivo)
                        End If
                    End If
                End If
            End If
        Next
    End Sub
    Private Sub ListaArchivosConcatenar_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListaArchivosConcatenar.MouseDown
        ' The timer runs only while a mouse button is held on the list, and it drives the keyboard
        ' scrolling in Timer1_Tick.
        Timer1.Enabled = True
    End Sub

    Private Sub ListaArchivosConcatenar_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListaArchivosConcatenar.MouseUp
        Timer1.Enabled = False
    End Sub

    Private Sub ListaArchivosConcatenar_QueryContinueDrag(ByVal sender As Object, ByVal e As System.Windows.Forms.QueryContinueDragEventArgs) Handles ListaArchivosConcatenar.QueryContinueDrag
        e.Action = DragAction.Continue
    End Sub

    Private Sub ListaBorrar_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles ListaBorrar.DragDrop
        If Trabajando Then
            MsgBox(idiom.szEspere, , idiom.szTodavia)
            Exit Sub
        End If

        ' Only a drag started in ItemDrag offers Move alone, so files dropped from outside are
        ' ignored here, while a dropped internal drag deletes the selected items.
        If e.AllowedEffect = DragDropEffects.Move Then
            If Me.ListaArchivosConcatenar.SelectedItems.Count > 0 Then
                For Each item As ListViewItem In ListaArchivosConcatenar.SelectedItems
                    item.Remove()
                Next
            End If
        End If

    End Sub

    Private Sub ListaBorrar_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles ListaBorrar.DragEnter
        e.Effect = e.AllowedEffect
    End Sub

    ''' <summary>
    ''' Uses the same focus redirection as the form's GotFocus handler.
    ''' </summary>
    Private Sub ListaBorrar_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListaBorrar.GotFocus
        ListaArchivosConcatenar.Focus()
    End Sub

    Private Sub ListaBorrar_QueryContinueDrag(ByVal sender As Object, ByVal e As System.Windows.Forms.QueryContinueDragEventArgs) Handles ListaBorrar.QueryContinueDrag
        e.Action = DragAction.Continue
    End Sub

    Private Sub BotonConcatenar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BotonConcatenar.Click
        If Trabajando Then
            MsgBox(idiom.szEspere, , idiom.szTodavia)
            Exit Sub
        End If
        Dim subproceso As New System.Threading.Thread(AddressOf ConcatenarArchivos)
        ' The save dialog that the worker opens needs a single-threaded apartment.
        subproceso.SetApartmentState(ApartmentState.STA)
        ruta_ghostscript = VentanaPrincipal.ruta_ghostscript
        ' Every handler that edits the list or closes the form checks this flag and refuses while
        ' it is True. It is set before the thread starts, so a second quick click is refused too.
        Trabajando = True
        subproceso.Start()

    End Sub
    ''' <summary>
    ''' Runs on the worker thread. With an empty list it only resets the title and the flag.
    ''' Otherwise it asks for an output name and, unless that is cancelled, passes Ghostscript the
    ''' options and then every list item in its shown order, so that order becomes the order of the
    ''' joined pages.
    ''' </summary>
    Private Sub ConcatenarArchivos()
        Me.Text = idiom.szTituloWorking
        If ListaArchivosConcatenar.Items.Count > 0 Then
            Dim SaveFileDialog1 As New SaveFileDialog
            SaveFileDialog1.Filter = idiom.szFiltroSalida
            SaveFileDialog1.DefaultExt = "pdf"
            SaveFileDialog1.AddExtension = True
            SaveFileDialog1.FileName = idiom.szArchivoSalida
            SaveFileDialog1.ValidateNames = True
            SaveFileDialog1.FilterIndex = 0

            If SaveFileDialog1.ShowDialog() <> System.Windows.Forms.DialogResult.Cancel Then
                Dim codigo As Integer
                ' Each library call returns a code that comprobarerror checks at once, and any
                ' failure ends the program before the next call.
                codigo = iniciarlib(ruta_ghostscript, 1)
                comprobarerror(codigo)
                Dim nombrearchivo As String = "-dNOPAUSE"
                codigo = aniadirarglib(nombrearchivo)
                comprobarerror(codigo)
                ' The pdfwrite device makes Ghostscript write PDF, and -dNOPAUSE with -dBATCH lets
                ' it run through all inputs and exit without waiting for a key.
                nombrearchivo = "-sDEVICE=pdfwrite"
                codigo = aniadirarglib(nombrearchivo)
                comprobarerror(codigo)
                nombrearchivo = "-dBATCH"
                codigo = aniadirarglib(nombrearchivo)
                comprobarerror(codigo)
                nombrearchivo = "-sOUTPUTFILE=" + SaveFileDialog1.FileName
                codigo = aniadirarglib(nombrearchivo)
                comprobarerror(codigo)
                For Each it As ListViewItem In ListaArchivosConcatenar.Items
                    nombrearchivo = it.Text
                    codigo = aniadirarglib(nombrearchivo)
                    comprobarerror(codigo)
                Next
                codigo = ejecutarlib()
                comprobarerror(codigo)
                codigo = finalizarlib(1)
                comprobarerror(codigo)
                MsgBox(SaveFileDialog1.FileName & vbCr & vbLf & idiom.szConexito, MsgBoxStyle.SystemModal + MsgBoxStyle.Information, "SelreLia")
            End If
            SaveFileDialog1.Dispose()


        End If
        ' Reached only after success, a cancel or an empty list, because a failure ends the
        ' program inside comprobarerror.
        Me.Text = idiom.szTituloReady
        Trabajando = False
    End Sub
    Private Sub comprobarerror(ByVal codigo As Integer)
        ' Any code other than 1 counts as a failure. The message gives no detail from the code,
        ' and End stops the whole application at once.
        If codigo <> 1 Then
            Dim mensaje As String
            If Not Idio.encastellano Then
                mensaje = "An error has happened. Check that the input files are valid pdf or psfiles." + vbCrLf + "SelreLia will finish."
            Else
                mensaje = "Un error ha ocurrido. Compruebe que los ficheros de entrada son ficheros pdf o ps válidos." + vbCrLf + "SelreLia va a finalizar."
            End If
            MsgBox(mensaje, MsgBoxStyle.Critical, "SelreLia")
            End
        End If
    End Sub
    Private Sub BotonOrdenacion_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BotonOrdenacion.Click
        If Trabajando Then
            MsgBox(idiom.szEspere, , idiom.szTodavia)
            Exit Sub
        End If

        ' Setting Ascending or Descending sorts the items once. Setting None straight after keeps
        ' that order but stops the ListView from re-sorting later additions and drag moves. Each
        ' press alternates the direction, starting with descending.
        If flechasparriba Then
            BotonOrdenacion.BackgroundImage = My.Resources.flechaspabajo
            flechasparriba = False
            ListaArchivosConcatenar.Sorting = SortOrder.Descending
        Else
            BotonOrdenacion.BackgroundImage = My.Resources.flechasparriba
            flechasparriba = True
            ListaArchivosConcatenar.Sorting = SortOrder.Ascending
        End If
        ListaArchivosConcatenar.Sorting = SortOrder.None
    End Sub

    Private Sub BotonBorrarLista_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BotonBorrarLista.Click
        ' Focus returns to the list even when the clear is refused.
        ListaArchivosConcatenar.Focus()
        If Trabajando Then
            MsgBox(idiom.szEspere, , idiom.szTodavia)
            Exit Sub
        End If
        ListaArchivosConcatenar.Items.Clear()
    End Sub

    ''' <summary>
    ''' While the mouse is held on the list, Ctrl+Alt scrolls one row down per tick and Shift+Alt
    ''' one row up. Each tick with those keys shortens the interval by 1 ms, so scrolling speeds up,
    ''' and a tick without them resets it to 65 ms. Example: starting from 65, ten ticks with
    ''' Ctrl+Alt leave the interval at 55.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Dim teclado As New Microsoft.VisualBasic.Devices.Keyboard
        If ListaArchivosConcatenar.Items.Count < 1 Then
            Exit Sub
        End If
        If Timer1.Interval > 1 Then
            Timer1.Interval = Timer1.Interval - 1
        End If
        Dim desplazamiento As Integer
        If teclado.CtrlKeyDown And teclado.AltKeyDown Then
            desplazamiento = 1
        Else
            If teclado.ShiftKeyDown And teclado.AltKeyDown Then
                desplazamiento = -1
            Else
                Timer1.Interval = 65
                desplazamiento = 0
            End If
        End If
        Dim itrecordar As ListViewItem
        Dim i As Integer = ListaArchivosConcatenar.TopItem.Index
        i = i + desplazamiento
        ' Keeps the top row from moving past either end of the list.
        If i < 0 Or i >= ListaArchivosConcatenar.Items.Count Then
            Exit Sub
        End If
        itrecordar = ListaArchivosConcatenar.Items.Item(i)
        ListaArchivosConcatenar.TopItem = itrecordar

    End Sub

    Private Sub BotonBorrarLista_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles BotonBorrarLista.GotFocus
        ListaArchivosConcatenar.Focus()
    End Sub

    Private Sub BotonConcatenar_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles BotonConcatenar.GotFocus
        ListaArchivosConcatenar.Focus()
    End Sub

    Private Sub BotonOrdenacion_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles BotonOrdenacion.GotFocus
        ListaArchivosConcatenar.Focus()
    End Sub
End Class
