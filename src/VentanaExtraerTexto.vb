''' <summary>
''' Extracts the text of a chosen file into a text file through the LibreriaGhostscript module.
''' Button1 fills the input box, and Button2 checks it and starts extraertexto on a worker thread.
''' The worker asks for the output name, then calls iniciarlib, aniadirarglib once per switch,
''' ejecutarlib and finalizarlib in that order. The Trabajando flag is set by Button2 and cleared by
''' the worker, and while it is set the buttons and closing are refused. Each return code goes
''' through comprobarerror.
''' </summary>
Public Class VentanaExtraerTexto
    ''' <summary>
    ''' Holds an IdiomasSpanish or IdiomasEnglish, and as an untyped field its members are looked up
    ''' at run time.
    ''' </summary>
    Dim idiom 'interfaz con los literales
    Dim Idio As Idiomas
    'para el hilo de lanzamiento
    Dim ruta_ghostscript As String
    ''' <summary>
    ''' True from Button2's start of the worker until extraertexto ends, and read by the buttons and
    ''' FormClosing.
    ''' </summary>
    Dim Trabajando As Boolean

    Private Sub VentanaExtraerTexto_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        VentanaPrincipal.Show()
    End Sub

    Private Sub VentanaExtraerTexto_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If Trabajando = True Then
            MsgBox(idiom.szEspere, MsgBoxStyle.OkOnly, idiom.szTodavia)
            e.Cancel = True
        End If
    End Sub

    Private Sub VentanaExtraerTexto_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Lets extraertexto set Me.Text from its worker thread without the cross-thread check.
        CheckForIllegalCrossThreadCalls = False
        Trabajando = False
        Idio = New Idiomas()
        If Idio.encastellano = True Then
            idiom = New IdiomasSpanish()
        Else
            idiom = New IdiomasEnglish()
        End If
        Label1.Text = idiom.szExtractTextoFrom
        Button1.Text = idiom.szExaminar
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
        If filedialog.ShowDialog = Windows.Forms.DialogResult.OK Then
            TextBox1.Text = filedialog.FileName
        End If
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
        ' Only existence is checked here, and an unreadable input shows up later as a Ghostscript
        ' failure through comprobarerror.
        If FileIO.FileSystem.FileExists(TextBox1.Text) = False Then
            MsgBox(TextBox1.Text & idiom.szNoexiste, MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        Dim th = New Threading.Thread(AddressOf extraertexto)
        ' The save dialog is opened on this worker thread, which needs a single-threaded apartment.
        th.SetApartmentState(System.Threading.ApartmentState.STA)
        ' Copied into a field that the worker reads.
        ruta_ghostscript = VentanaPrincipal.ruta_ghostscript
        ' Set before the worker starts, so a second quick click is refused.
        Trabajando = True
        th.Start()
    End Sub
    Private Sub extraertexto()
        Me.Text = idiom.szTituloWorking
        Dim saf As SaveFileDialog = New SaveFileDialog()
        saf.Filter = idiom.szFiltroSalidaTexto
        saf.DefaultExt = "txt"
        saf.AddExtension = True
        saf.FileName = idiom.szArchivoSalida
        saf.ValidateNames = True

        ' On cancel Ghostscript is not called, but the title and the flag are still reset below.
        If saf.ShowDialog = Windows.Forms.DialogResult.OK Then
            Dim codig As Integer
            ' Modo 1 loads the library anew, and finalizarlib(1) below unloads it, so each run
            ' loads and unloads it once.
            codig = iniciarlib(ruta_ghostscript, 1)
            comprobarerror(codig)
            ' txtwrite writes the text of every page, in page order.
            codig = aniadirarglib("-dNOPAUSE")
            comprobarerror(codig)
            codig = aniadirarglib("-sDEVICE=txtwrite")
            comprobarerror(codig)
            codig = aniadirarglib("-dBATCH")
            comprobarerror(codig)
            ' Spelt -sOutputFile: in Ghostscript's default safe mode a device writes only the file so
            ' named, and nothing outside the temp folder under -sOUTPUTFILE.
            codig = aniadirarglib("-sOutputFile=" + saf.FileName)
            comprobarerror(codig)
            codig = aniadirarglib(TextBox1.Text)
            comprobarerror(codig)
            ' For example, with output out.txt and input in.pdf the list holds SelreLia,
            ' -dNOPAUSE, -sDEVICE=txtwrite, -dBATCH, -sOutputFile=out.txt and in.pdf, so argc is
            ' 6.
            codig = ejecutarlib()
            comprobarerror(codig)
            codig = finalizarlib(1)
            comprobarerror(codig)
            ' SystemModal keeps the box on top of other windows.
            MsgBox((saf.FileName + vbCr + vbLf) & idiom.szConexito, MsgBoxStyle.OkOnly + MsgBoxStyle.Information + MsgBoxStyle.SystemModal, "SelreLia")
        End If
        saf.Dispose()
        Me.Text = idiom.szTituloReady
        ' Reached only when no step failed, since comprobarerror ends the program on a failure.
        Trabajando = False
    End Sub
    Private Sub comprobarerror(ByVal codigo As Integer)
        Dim mensaje As String
        ' Any code other than 1 counts as failure; End then closes the whole application.
        If codigo <> 1 Then
            ' The texts are fixed here rather than taken from idiom, and Idio.encastellano chooses
            ' between them.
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
