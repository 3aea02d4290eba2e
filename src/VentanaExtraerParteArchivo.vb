''' <summary>
''' A window that copies a range of pages from an existing file into a new PDF by passing
''' Ghostscript-style switches to library calls. On load it fills the labels with Spanish or English
''' text. Button1 picks the input file, and Button2 checks it and starts a worker thread. The worker
''' asks for the output name, adds the switches and the input path one at a time, runs the library,
''' then restores the title. The Trabajando flag, shared by every handler, blocks closing and new
''' jobs while a job runs, and closing the window shows the main window again.
''' </summary>
Public Class VentanaExtraerParteArchivo
    'trabajos
    Dim idiom 'interfaz con los literales
    Dim Idio As Idiomas
    'para el hilo de lanzamiento
    Dim ruta_ghostscript As String
    ''' <summary>
    ''' Set by Button2_Click before the worker starts, and cleared by extraerparte when it finishes,
    ''' whether or not a file was saved.
    ''' </summary>
    Dim Trabajando As Boolean
    'ventana

    Private Sub VentanaExtraerParteArchivo_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        VentanaPrincipal.Show()
    End Sub

    Private Sub VentanaExtraerParteArchivo_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If Trabajando = True Then
            MsgBox(idiom.szEspere, MsgBoxStyle.OkOnly, idiom.szTodavia)
            e.Cancel = True
        End If
    End Sub

    Private Sub VentanaExtraerParteArchivo_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' This lets extraerparte, which runs on another thread, change Me.Text and show dialogs
        ' without marshalling the calls back to the UI thread.
        CheckForIllegalCrossThreadCalls = False
        Trabajando = False
        Idio = New Idiomas()
        ' The language is chosen once here, and comprobarerror checks the same Idio object to
        ' build its own messages.
        If Idio.encastellano = True Then
            idiom = New IdiomasSpanish()
        Else
            idiom = New IdiomasEnglish()
        End If
        Label1.Text = idiom.szExtractFrom
        Button1.Text = idiom.szExaminar
        Label2.Text = idiom.szFirstPage
        Label3.Text = idiom.szLastPage
        Me.Text = idiom.szTituloReady
        Button2.Text = idiom.szProced

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If Trabajando = True Then
            MsgBox(idiom.szEspere, MsgBoxStyle.OkOnly, idiom.szTodavia)
            Exit Sub
        End If
        Dim filedialog As OpenFileDialog = New OpenFileDialog()
        filedialog.Filter = idiom.szFiltroSalida
        filedialog.Multiselect = False
        ' If the dialog is cancelled, TextBox1 keeps whatever path it already held.
        If filedialog.ShowDialog <> Windows.Forms.DialogResult.OK Then
            filedialog.Dispose()
            Exit Sub
        End If
        TextBox1.Text = filedialog.FileName
        filedialog.Dispose()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If Trabajando = True Then
            MsgBox(idiom.szEspere, MsgBoxStyle.OkOnly, idiom.szTodavia)
            Exit Sub
        End If
        If TextBox1.Text.Length < 1 Then
            MsgBox(idiom.szfilenoespecificado, MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        ' A typed path is accepted as long as the file exists, so TextBox1 need not come from
        ' Button1's dialog.
        If FileIO.FileSystem.FileExists(TextBox1.Text) = False Then
            MsgBox(TextBox1.Text & idiom.szNoexiste, MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        Dim th = New Threading.Thread(AddressOf extraerparte)
        ' The worker shows a SaveFileDialog, and common dialogs need a single-threaded apartment.
        th.SetApartmentState(System.Threading.ApartmentState.STA)
        ' The Ghostscript path is read here, before the worker starts, and handed over through
        ' ruta_ghostscript.
        ruta_ghostscript = VentanaPrincipal.ruta_ghostscript
        ' This flag makes the close and button handlers refuse a second job while this one runs.
        ' It is set before the worker starts, so a second quick click is refused too.
        Trabajando = True
        th.Start()
    End Sub
    Private Sub extraerparte()
        Me.Text = idiom.szTituloWorking
        Dim saf As SaveFileDialog = New SaveFileDialog()
        saf.Filter = idiom.szFiltroSalida
        saf.DefaultExt = "pdf"
        saf.AddExtension = True
        saf.FileName = idiom.szArchivoSalida
        saf.ValidateNames = True
        saf.FilterIndex = 0

        ' If the dialog is cancelled, no library call is made, but the title and the flag are
        ' still reset below.
        If saf.ShowDialog = Windows.Forms.DialogResult.OK Then
            Dim arg As String
            Dim codig As Integer
            ' Every call returns a code that comprobarerror checks, so the first failing step ends
            ' the program before any later step runs.
            codig = iniciarlib(ruta_ghostscript, 1)
            comprobarerror(codig)
            arg = "-dNOPAUSE"
            codig = aniadirarglib(arg)
            comprobarerror(codig)
            arg = "-sDEVICE=pdfwrite"
            codig = aniadirarglib(arg)
            comprobarerror(codig)
            arg = "-dBATCH"
            codig = aniadirarglib(arg)
            comprobarerror(codig)
            arg = "-sOUTPUTFILE=" + saf.FileName
            codig = aniadirarglib(arg)
            comprobarerror(codig)
            ' Both page boxes are limited to 1 through 1000000, so values 3 and 7 give
            ' -dFirstPage=3 and -dLastPage=7. Reversed values are swapped, as the page lists
            ' of the other windows swap a reversed range: 7 and 3 give the same pages.
            arg = "-dFirstPage=" + Math.Min(NumericUpDown1.Value, NumericUpDown2.Value).ToString
            codig = aniadirarglib(arg)
            comprobarerror(codig)
            arg = "-dLastPage=" + Math.Max(NumericUpDown1.Value, NumericUpDown2.Value).ToString
            codig = aniadirarglib(arg)
            comprobarerror(codig)
            ' The input file goes last, after all the switches, so they apply to the file read
            ' here.
            codig = aniadirarglib(TextBox1.Text)
            comprobarerror(codig)

            codig = ejecutarlib()
            comprobarerror(codig)
            codig = finalizarlib(1)
            comprobarerror(codig)

            MsgBox((saf.FileName + vbCr + vbLf) & idiom.szConexito, MsgBoxStyle.OkOnly + MsgBoxStyle.Information + MsgBoxStyle.SystemModal, "SelreLia")
        End If
        saf.Dispose()
        Me.Text = idiom.szTituloReady
        Trabajando = False
    End Sub
    ''' <summary>
    ''' Any code other than 1 shows an error in the chosen language, then End stops the whole
    ''' process, so extraerparte never resets Trabajando or the title.
    ''' </summary>
    Private Sub comprobarerror(ByVal codigo As Integer)
        Dim mensaje As String
        If codigo <> 1 Then
            If Idio.encastellano = False Then
                mensaje = "An error has happened. Check that the input files are valid pdf or psfiles." + vbCrLf _
                              + "SelreLia will finish."
            Else
                mensaje = "Un error ha ocurrido. Compruebe que los ficheros de entrada son ficheros pdf o ps válidos." + vbCrLf _
                  + "SelreLia va a finalizar."
            End If
            MsgBox(mensaje, MsgBoxStyle.Critical, "SelreLia")
            End
        End If

    End Sub
End Class
