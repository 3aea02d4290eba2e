Imports System.Threading

Public Class VentanaGenerarTiff
    ''' <summary>
    ''' An IdiomasSpanish or IdiomasEnglish, picked in Load, whose members are looked up at run
    ''' time.
    ''' </summary>
    Dim idiom As Object
    Dim idio As Idiomas
    Dim ruta_ghostscript As String
    ''' <summary>
    ''' True while generartiff runs: Button3 sets it just before the worker starts, and the worker
    ''' clears it at its end.
    ''' </summary>
    Dim Trabajando As Boolean

    ''' <summary>
    ''' Closing this window brings the main window back.
    ''' </summary>
    Private Sub VentanaGenerarTiff_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        VentanaPrincipal.Show()
    End Sub

    ''' <summary>
    ''' Closing is refused while the tif is being built.
    ''' </summary>
    Private Sub VentanaGenerarTiff_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If Trabajando Then
            MsgBox(idiom.szEspere, MsgBoxStyle.OkOnly, idiom.szTodavia)
            e.Cancel = True
        End If
    End Sub

    Private Sub VentanaGenerarTiff_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Trabajando = False
        ' generartiff sets Me.Text from its own thread.
        CheckForIllegalCrossThreadCalls = False
        idio = New Idiomas
        If idio.encastellano Then
            idiom = New IdiomasSpanish
        Else
            idiom = New IdiomasEnglish
        End If
        Me.Text = idiom.szTituloReady
        Label1.Text = idiom.szPdfFile
        Button1.Text = idiom.szExaminar
        Label2.Text = idiom.szTifFile
        Button2.Text = idiom.szExaminar
        Label3.Text = idiom.szFormatTif
        Label4.Text = idiom.szResolucion
        Label5.Text = idiom.szppp
        Button3.Text = idiom.szGenerarTif
        ' The text of the selected item becomes the Ghostscript device name, unchanged, in
        ' generartiff.
        ComboBox1.SelectedIndex = 0
        ' Index 3 selects 300 dpi.
        ComboBox2.SelectedIndex = 3
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If Trabajando Then
            MsgBox(idiom.szEspere, MsgBoxStyle.OkOnly, idiom.szTodavia)
            Exit Sub
        End If
        Dim dialogo As New OpenFileDialog
        dialogo.Filter = idiom.szFiltroSalida
        dialogo.Multiselect = False
        If dialogo.ShowDialog = Windows.Forms.DialogResult.OK Then
            TextBox1.Text = dialogo.FileName
        End If
        dialogo.Dispose()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If Trabajando Then
            MsgBox(idiom.szEspere, MsgBoxStyle.OkOnly, idiom.szTodavia)
            Exit Sub
        End If
        Dim dialogo As New SaveFileDialog
        ' The chosen path is only placed in TextBox2, and Ghostscript writes the file during the
        ' run.
        dialogo.Filter = idiom.szFiltroSalidaTif
        dialogo.DefaultExt = "tif"
        dialogo.AddExtension = True
        If dialogo.ShowDialog = Windows.Forms.DialogResult.OK Then
            TextBox2.Text = dialogo.FileName
        End If
        dialogo.Dispose()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        If Trabajando Then
            MsgBox(idiom.szEspere, MsgBoxStyle.OkOnly, idiom.szTodavia)
            Exit Sub
        End If
        ' Both paths must be filled, but only the input is checked on disk, so the output file
        ' need not exist yet.
        If TextBox1.TextLength < 1 Or TextBox2.TextLength < 1 Then
            MsgBox(idiom.szfilenoespecificado, MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If Not FileIO.FileSystem.FileExists(TextBox1.Text) Then
            MsgBox(TextBox1.Text & idiom.szNoexiste, MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        ' ToUpper makes the check ignore case: report.Pdf gives .PDF and passes, while report.ps
        ' gives .PS and is refused.
        If IO.Path.GetExtension(TextBox1.Text).ToUpper <> ".PDF" Then
            MsgBox(TextBox1.Text & " " & idiom.szFileNoValido, MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        ' The run goes off the UI thread so the window keeps drawing while Ghostscript works.
        Dim hilo As New Thread(AddressOf generartiff)
        hilo.SetApartmentState(ApartmentState.STA)
        ' The Ghostscript path is read before the worker starts.
        ruta_ghostscript = VentanaPrincipal.ruta_ghostscript
        ' Set before the worker starts, so a second quick click is refused.
        Trabajando = True
        hilo.Start()
    End Sub

    ''' <summary>
    ''' Unlike the text extraction, no dialog opens here: both paths and both choices come straight
    ''' from the window's controls.
    ''' </summary>
    Private Sub generartiff()
        Me.Text = idiom.szTituloWorking
        Dim retorno As Integer
        retorno = iniciarlib(ruta_ghostscript, 1)
        comprobarerror(retorno)
        retorno = aniadirarglib("-dNOPAUSE")
        comprobarerror(retorno)
        retorno = aniadirarglib("-sDEVICE=" & ComboBox1.SelectedItem.ToString)
        comprobarerror(retorno)
        retorno = aniadirarglib("-dBATCH")
        comprobarerror(retorno)
        ' The one resolution is used for both axes, so item 300 gives -r300x300.
        retorno = aniadirarglib("-r" & ComboBox2.SelectedItem.ToString & "x" & ComboBox2.SelectedItem.ToString)
        comprobarerror(retorno)
        ' Every page of the pdf goes into this one tif.
        ' Spelt -sOutputFile: in Ghostscript's default safe mode a device writes only the file so
        ' named, and nothing outside the temp folder under -sOUTPUTFILE.
        retorno = aniadirarglib("-sOutputFile=" & TextBox2.Text)
        comprobarerror(retorno)
        ' The input goes last, so every switch is set before Ghostscript reads it.
        retorno = aniadirarglib(TextBox1.Text)
        comprobarerror(retorno)
        ' The list now holds seven strings with the program name first, so argc is 7.
        retorno = ejecutarlib()
        comprobarerror(retorno)
        ' Modo 1 also unloads the library, which the next run's iniciarlib with modo 1 loads
        ' again.
        retorno = finalizarlib(1)
        comprobarerror(retorno)
        ' Shown only after every step returned 1, since any failure has already ended the program
        ' in comprobarerror.
        MsgBox(TextBox2.Text & vbCr & vbLf & idiom.szConexito, MsgBoxStyle.OkOnly + MsgBoxStyle.Information + MsgBoxStyle.SystemModal, "SelreLia")
        Me.Text = idiom.szTituloReady
        ' Cleared last, so the buttons and closing stay refused until the title is back to ready.
        Trabajando = False
    End Sub

    ''' <summary>
    ''' Any code other than 1 shows a message and ends the whole program with End.
    ''' </summary>
    Private Sub comprobarerror(ByVal codigo As Integer)
        ' Success returns at once, so the language and message are only worked out on failure.
        If codigo = 1 Then Exit Sub
        Dim mensaje As String
        ' The texts are fixed here rather than taken from idiom, and idio.encastellano picks one.
        If Not idio.encastellano Then
            mensaje = "An error has happened. Check that the input files are valid pdf or psfiles." & vbNewLine & "SelreLia will finish."
        Else
            mensaje = "Un error ha ocurrido. Compruebe que los ficheros de entrada son ficheros pdf o ps válidos." & vbNewLine & "SelreLia va a finalizar."
        End If
        MsgBox(mensaje, MsgBoxStyle.Critical, "SelreLia")
        End
    End Sub
End Class
