' Lets the user pick a PDF or PostScript file, an output folder, a page list, an image type, a
' device variant and a resolution, then renders each listed page to its own image file through
' Ghostscript on a background thread. Button3_Click expands the page text into the shared numeros
' array and cantnumeros count, then starts extraerparte, which reads those fields and the combo
' boxes. The Trabajando flag is set before the thread starts and cleared only when it finishes.
' While it is set, the buttons and form closing are refused.
Imports System.Threading

Public Class VentanaExtraerImagenes
    Dim idiom As Object
    Dim idio As Idiomas
    Dim ruta_ghostscript As String
    Dim Trabajando As Boolean
    Dim numeros(1) As String
    Dim cantnumeros As Integer
    ''' <summary>
    ''' Fills ComboBox2 with the Ghostscript device names that fit the extension chosen in ComboBox1
    ''' and preselects the first, so a device is always paired with the extension used for the
    ''' output name.
    ''' </summary>
    Private Sub llenarFormato()
        ComboBox2.Items.Clear()
        Select Case ComboBox1.SelectedItem
            Case "bmp"
                ComboBox2.Items.Add("bmp16")
                ComboBox2.Items.Add("bmp16m")
                ComboBox2.Items.Add("bmp256")
                ComboBox2.Items.Add("bmp32b")
                ComboBox2.Items.Add("bmpgray")
                ComboBox2.Items.Add("bmpmono")
                ComboBox2.Items.Add("bmpsep1")
                ComboBox2.Items.Add("bmpsep8")
            Case "jpg"
                ComboBox2.Items.Add("jpeg")
                ComboBox2.Items.Add("jpegcmyk")
                ComboBox2.Items.Add("jpeggray")
            Case "pcx"
                ComboBox2.Items.Add("pcx16")
                ComboBox2.Items.Add("pcx24b")
                ComboBox2.Items.Add("pcx256")
                ComboBox2.Items.Add("pcxcmyk")
                ComboBox2.Items.Add("pcxgray")
                ComboBox2.Items.Add("pcxmono")
            Case "png"
                ComboBox2.Items.Add("png16")
                ComboBox2.Items.Add("png16m")
                ComboBox2.Items.Add("png256")
                ComboBox2.Items.Add("pngalpha")
                ComboBox2.Items.Add("pnggray")
                ComboBox2.Items.Add("pngmono")
            Case "eps"
                ComboBox2.Items.Add("eps9high")
                ComboBox2.Items.Add("eps9mid")
            Case "pgm"
                ComboBox2.Items.Add("pgm")
                ComboBox2.Items.Add("pgmraw")
        End Select
        ComboBox2.SelectedIndex = 0
    End Sub
    ''' <summary>
    ''' Brings the main window back, since this form stands in for it while open.
    ''' </summary>
    Private Sub VentanaExtraerImagenes_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        VentanaPrincipal.Show()
    End Sub
    ''' <summary>
    ''' Closing is cancelled while a run is in progress, so the worker never outlives its form.
    ''' </summary>
    Private Sub VentanaExtraerImagenes_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If Trabajando Then
            MsgBox(idiom.szEspere, , idiom.szTodavia)
            e.Cancel = True
        End If
    End Sub

    Private Sub VentanaExtraerImagenes_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Proceso iniciado normalmente
        Trabajando = False
        CheckForIllegalCrossThreadCalls = False
        idio = New Idiomas
        If idio.encastellano Then
            idiom = New IdiomasSpanish
        Else
            idiom = New IdiomasEnglish
        End If
        'Lleno la ventana, literales e imágenes por pantalla etc.
        Me.Text = idiom.szTituloReady
        Label1.Text = idiom.szPdfFile
        Button1.Text = idiom.szExaminar
        Button2.Text = idiom.szExaminar
        Label2.Text = idiom.szDirectorioDestino
        Label3.Text = idiom.szPaginas
        Button3.Text = idiom.szProced
        Label4.Text = idiom.szTipo
        ' Setting this index raises ComboBox1_SelectedIndexChanged, which fills ComboBox2 before
        ' the form is shown.
        ComboBox1.SelectedIndex = 1
        Label5.Text = idiom.szFormato
        Label6.Text = idiom.szResolucion
        ComboBox3.SelectedIndex = 3
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        'Comprobar que no se esté seleccionando o trabajando con otros archivos
        If Trabajando Then
            MsgBox(idiom.szEspere, , idiom.szTodavia)
            Exit Sub
        End If
        'Obtener el fichero que queremos trabajar
        Dim dialogo As New OpenFileDialog
        dialogo.Filter = idiom.szFiltroSalida
        dialogo.Multiselect = False
        If dialogo.ShowDialog <> Windows.Forms.DialogResult.OK Then
            dialogo.Dispose()
            Exit Sub
        End If
        TextBox1.Text = dialogo.FileName
        dialogo.Dispose()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        'Comprobar que no se esté seleccionando o trabajando con otros archivos
        If Trabajando Then
            MsgBox(idiom.szEspere, , idiom.szTodavia)
            Exit Sub
        End If
        'Obtener el directorio de salida de los ficheros
        Dim ruta As String
        ruta = getRutaCarpeta()
        ' An empty result leaves any earlier folder in place.
        If ruta.Length > 0 Then
            TextBox2.Text = ruta
        End If
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        'Comprobar que no se esté seleccionando o trabajando con otros archivos
        If Trabajando Then
            MsgBox(idiom.szEspere, , idiom.szTodavia)
            Exit Sub
        End If
        'Comprobar que los textbox contengan algo
        If TextBox1.TextLength < 1 Or TextBox2.TextLength < 1 Or TextBox3.TextLength < 1 Then
            Beep()
            Exit Sub
        End If
        'Tratar las cadenas
        Dim numerosinicial(1) As String
        ReDim numeros(1)
        cantnumeros = 0
        Dim cadsup As String
        cadsup = ""
        Dim counter As Integer
        For counter = 0 To TextBox3.TextLength - 1
            ' Only digits, '-' and ',' survive, so "1 2, 4-6x" becomes "12,4-6"; spaces and
            ' letters are dropped, not treated as separators.
            If TextBox3.Text(counter) = "-" Or TextBox3.Text(counter) = "," Or (TextBox3.Text(counter) >= "0" And TextBox3.Text(counter) <= "9") Then
                cadsup = cadsup + TextBox3.Text(counter)
            End If
        Next counter
        If cadsup.Length < 1 Then
            Exit Sub
        End If
        Dim contador As Integer
        contador = 0
        numerosinicial(contador) = ""
        For counter = 0 To cadsup.Length - 1
            ' A comma starts a new piece only if the current one has text, so ",,5,,7," yields
            ' just "5" and "7".
            If cadsup(counter) = "," Then
                If numerosinicial(contador).Length > 0 Then
                    contador = contador + 1
                    ReDim Preserve numerosinicial(contador)
                    numerosinicial(contador) = ""
                End If
            Else
                numerosinicial(contador) = numerosinicial(contador) + cadsup(counter)
            End If
        Next counter
        ' A trailing comma leaves an empty last piece, which is dropped from the count; input of
        ' only commas leaves contador at -1, so nothing is expanded and the run finds no pages.
        If numerosinicial(contador).Length < 1 Then
            contador = contador - 1   'Para no contar los nulos
        End If
        'Tratar cada una de las cadenas
        For counter = 0 To contador
            ' Pieces such as "-5" or "5-" have an open end and are skipped.
            If numerosinicial(counter)(0) = "-" Or numerosinicial(counter)(numerosinicial(counter).Length - 1) = "-" Then
            Else
                tratarcadena(numerosinicial(counter), numeros, cantnumeros)
            End If
        Next counter
        'Iniciar hilo
        Dim mihilo As New Thread(AddressOf extraerparte)
        mihilo.SetApartmentState(ApartmentState.STA)
        ' The Ghostscript path is copied into a field before the thread starts, for extraerparte
        ' to use.
        ruta_ghostscript = VentanaPrincipal.ruta_ghostscript
        ' Set before the worker starts, so a second quick click is refused.
        Trabajando = True
        mihilo.Start()
    End Sub
    ''' <summary>
    ''' Appends the pages that one piece stands for to numeros, growing it so its upper bound stays
    ''' one past cantnumeros; the last slot is never filled.
    ''' </summary>
    Private Sub tratarcadena(ByVal cadena As String, ByRef numeros() As String, ByRef cantnumeros As Integer)
        Dim cadsup(2) As String
        Dim temp As String
        Dim counter As Integer
        Dim contador As Integer
        contador = 0
        For counter = 0 To cadena.Length - 1
            If cadena(counter) = "-" Then
                contador = contador + 1
            End If
        Next counter
        ' Pieces with two or more dashes, such as "1-2-3", are ignored.
        If contador > 1 Then
            Exit Sub
        End If
        ' A plain number is kept as typed, so "007" stays "007".
        If contador = 0 Then
            cantnumeros = cantnumeros + 1
            ReDim Preserve numeros(cantnumeros)
            numeros(cantnumeros - 1) = cadena
            Exit Sub
        End If
        cadsup(0) = ""
        cadsup(1) = ""
        contador = 0
        For counter = 0 To cadena.Length - 1
            If cadena(counter) = "-" Then
                contador = contador + 1
            Else
                cadsup(contador) = cadsup(contador) + cadena(counter)

            End If
        Next counter
        ' A reversed range is swapped: "6-4" gives 4, 5, 6 just as "4-6" does.
        If Val(cadsup(0)) > Val(cadsup(1)) Then
            temp = cadsup(0)
            cadsup(0) = cadsup(1)
            cadsup(1) = temp
        End If
        ' Each page in the range is added as its own entry; overlapping pieces such as "3,2-4" add
        ' page 3 twice.
        For counter = Val(cadsup(0)) To Val(cadsup(1))
            cantnumeros = cantnumeros + 1
            ReDim Preserve numeros(cantnumeros)
            numeros(cantnumeros - 1) = counter.ToString()
        Next counter
    End Sub

    ''' <summary>
    ''' Runs on the worker thread. For each page it builds a fresh Ghostscript argument list and
    ''' runs it once, so each page gets its own output file. Any call that does not return 1 ends
    ''' the program through comprobarerror.
    ''' </summary>
    Private Sub extraerparte()
        Dim modo As Integer
        Dim retorno As Integer
        Dim arg As String
        Dim salida As String
        Dim counter As Integer
        Me.Text = idiom.szTituloWorking
        ComboBox1.Enabled = False
        ComboBox2.Enabled = False
        ComboBox3.Enabled = False
        For counter = 0 To cantnumeros - 1
            ' The first iteration passes mode 1 to iniciarlib and the rest pass 0. With a single
            ' page the same pass also gets mode 1 for finalizarlib below.
            If counter = 0 Then
                modo = 1
            Else
                modo = 0
            End If
            retorno = iniciarlib(ruta_ghostscript, modo)
            comprobarerror(retorno)
            arg = "-dNOPAUSE"
            retorno = aniadirarglib(arg)
            comprobarerror(retorno)
            arg = "-sDEVICE=" & ComboBox2.SelectedItem.ToString
            retorno = aniadirarglib(arg)
            comprobarerror(retorno)
            arg = "-dBATCH"
            retorno = aniadirarglib(arg)
            comprobarerror(retorno)
            ' The one resolution value is used for both axes, so a chosen value v gives "-rvxv".
            arg = "-r" & ComboBox3.SelectedItem.ToString & "x" & ComboBox3.SelectedItem.ToString
            retorno = aniadirarglib(arg)
            comprobarerror(retorno)
            ' Spelt -sOutputFile: in Ghostscript's default safe mode a device writes only the file so
            ' named, and nothing outside the temp folder under -sOUTPUTFILE.
            salida = "-sOutputFile="
            salida = salida + TextBox2.Text
            salida = salida + IO.Path.DirectorySeparatorChar
            ' The page number is padded to ten digits so names sort in page order: for page "7" of
            ' "doc.pdf" as png the file is "0000000007doc.pdf.png".
            salida = salida + numeros(counter).PadLeft(10, "0"c)
            salida = salida + IO.Path.GetFileName(TextBox1.Text)
            salida = salida + "."
            salida = salida + ComboBox1.SelectedItem.ToString
            retorno = aniadirarglib(salida)
            comprobarerror(retorno)
            ' First and last page are the same, so this pass renders just that page.
            arg = "-dFirstPage=" & numeros(counter)
            retorno = aniadirarglib(arg)
            comprobarerror(retorno)
            arg = "-dLastPage=" & numeros(counter)
            retorno = aniadirarglib(arg)
            comprobarerror(retorno)
            ' The input file is added after all switches.
            retorno = aniadirarglib(TextBox1.Text)
            comprobarerror(retorno)
            retorno = ejecutarlib()
            comprobarerror(retorno)
            ' Only the last page passes mode 1 to finalizarlib.
            If counter = cantnumeros - 1 Then
                modo = 1
            Else
                modo = 0
            End If
            retorno = finalizarlib(modo)
            comprobarerror(retorno)
        Next counter
        ' This is shown from the worker thread; SystemModal keeps it above other windows.
        MsgBox(idiom.szTaskexito, MsgBoxStyle.Information + MsgBoxStyle.SystemModal, "SelreLia")
        ComboBox1.Enabled = True
        ComboBox2.Enabled = True
        ComboBox3.Enabled = True
        Me.Text = idiom.szTituloReady
        ' Cleared last, so buttons and closing are unlocked only after the controls are enabled
        ' again.
        Trabajando = False
    End Sub
    ''' <summary>
    ''' Treats 1 as success. Any other code shows a message in the language chosen through idio and
    ''' then ends the whole application at once, so no later step or cleanup runs.
    ''' </summary>
    Private Sub comprobarerror(ByVal codigo As Integer)
        If codigo = 1 Then
            Exit Sub
        End If
        Dim mensaje As String
        If Not idio.encastellano Then
            mensaje = "An error has happened. Check that the input files are valid pdf or psfiles." + ControlChars.NewLine + "SelreLia will finish."
        Else
            mensaje = "Un error ha ocurrido. Compruebe que los ficheros de entrada son ficheros pdf o ps válidos." + ControlChars.NewLine + "SelreLia va a finalizar."
        End If
        MsgBox(mensaje, MsgBoxStyle.Critical, "SelreLia")
        End
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        llenarFormato()
    End Sub
End Class
