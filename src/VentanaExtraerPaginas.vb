' Collects a PDF path, a destination folder and a page list, then writes one PDF per requested
' page. Button3_Click keeps only digits, commas and hyphens from the page list and splits it on
' commas. tratarcadena turns each piece into page numbers, stored in the shared
' numeros/cantnumeros fields. Button3_Click then starts an STA worker thread running extraerparte,
' which runs one Ghostscript pdfwrite pass per page through the
' iniciarlib/aniadirarglib/ejecutarlib/finalizarlib calls. The Trabajando flag blocks the buttons
' and window closing from the moment the worker is started until it finishes.
Imports System.Threading

Public Class VentanaExtraerPaginas

    ''' <summary>
    ''' Declared as Object, so members such as szEspere are resolved late, against whichever of
    ''' IdiomasSpanish or IdiomasEnglish Load chose.
    ''' </summary>
    Private idiom As Object
    Private idio As Idiomas
    Private ruta_ghostscript As String
    Private Trabajando As Boolean
    ''' <summary>
    ''' Only indices 0 to cantnumeros-1 hold pages, because each ReDim Preserve numeros(cantnumeros)
    ''' leaves one spare slot; after three pages the array has four slots.
    ''' </summary>
    Private numeros(1) As String
    Private cantnumeros As Integer
    ''' <summary>
    ''' Returning from this window brings the main window back.
    ''' </summary>
    Private Sub VentanaExtraerPaginas_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        VentanaPrincipal.Show()
    End Sub

    Private Sub VentanaExtraerPaginas_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If Trabajando Then
            MsgBox(idiom.szEspere, MsgBoxStyle.OkOnly, idiom.szTodavia)
            e.Cancel = True
            Exit Sub
        End If

    End Sub

    Private Sub VentanaExtraerPaginas_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Trabajando = False
        ' Lets extraerparte, running on the worker thread, set Me.Text and read TextBox1 and
        ' TextBox2 without the runtime raising a cross-thread exception.
        System.Windows.Forms.Control.CheckForIllegalCrossThreadCalls = False
        idio = New Idiomas
        If idio.encastellano Then
            idiom = New IdiomasSpanish
        Else
            idiom = New IdiomasEnglish
        End If
        Me.Text = idiom.szTituloReady
        Label1.Text = idiom.szPdfFile
        Button1.Text = idiom.szExaminar
        Button2.Text = idiom.szExaminar
        Label2.Text = idiom.szDirectorioDestino
        Label3.Text = idiom.szPaginas
        Button3.Text = idiom.szProced
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If Trabajando Then
            MsgBox(idiom.szEspere, MsgBoxStyle.OkOnly, idiom.szTodavia)
            Exit Sub
        End If
        Dim ofdori As New OpenFileDialog
        ofdori.Filter = idiom.szFiltroSalida
        ofdori.Multiselect = False
        If ofdori.ShowDialog <> Windows.Forms.DialogResult.OK Then
            ofdori.Dispose()
            Exit Sub
        End If
        TextBox1.Text = ofdori.FileName
        ofdori.Dispose()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If Trabajando Then
            MsgBox(idiom.szEspere, MsgBoxStyle.OkOnly, idiom.szTodavia)
            Exit Sub
        End If
        Dim ruta As String
        ruta = getRutaCarpeta()
        If ruta.Length > 0 Then
            TextBox2.Text = ruta
        End If
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        If Trabajando Then
            MsgBox(idiom.szEspere, MsgBoxStyle.OkOnly, idiom.szTodavia)
            Exit Sub
        End If
        ' Or evaluates all three tests, and each box must be non-empty.
        If TextBox1.TextLength < 1 Or TextBox2.TextLength < 1 Or TextBox3.TextLength < 1 Then
            Beep()
            Exit Sub
        End If
        Dim totales(1) As String
        Dim total As String
        ReDim numeros(1)
        cantnumeros = 0
        total = ""
        Dim a As Integer
        ' Spaces and any other characters are dropped, so "1, 3-5 x" becomes "1,3-5".
        For a = 0 To TextBox3.TextLength - 1
            If TextBox3.Text(a) = "-" Or TextBox3.Text(a) = "," Or (TextBox3.Text(a) >= "0" And TextBox3.Text(a) <= "9") Then
                total = total & TextBox3.Text(a)
            End If
        Next
        If total.Length < 1 Then Exit Sub
        Dim contador As Integer
        contador = 0
        totales(contador) = ""
        ' An empty piece is never closed off, so "1,,3-5" gives totales = {"1", "3-5"}.
        For a = 0 To total.Length - 1
            If total(a) = "," Then
                If totales(contador).Length > 0 Then
                    contador = contador + 1
                    ReDim Preserve totales(contador)
                    totales(contador) = ""
                End If
            Else
                totales(contador) = totales(contador) & total(a)
            End If
        Next
        ' A trailing comma leaves the last piece empty, so it is excluded; a list of only commas
        ' gives -1 and the loop below does nothing.
        If totales(contador).Length < 1 Then contador = contador - 1
        For a = 0 To contador
            ' Pieces such as "-5" or "3-" are ignored rather than read as open-ended ranges.
            If totales(a)(0) <> "-" And totales(a)(totales(a).Length - 1) <> "-" Then
                tratarcadena(totales(a), numeros, cantnumeros)
            End If
        Next
        Dim hilo As Thread
        hilo = New Thread(AddressOf extraerparte)
        hilo.SetApartmentState(ApartmentState.STA)
        ' Copied into a field before the thread starts, so the worker reads it from here.
        ruta_ghostscript = VentanaPrincipal.ruta_ghostscript
        ' While this is True, the buttons and closing the window are refused. It is set before the
        ' worker starts, so a second quick click is refused too.
        Trabajando = True
        hilo.Start()
    End Sub

    ''' <summary>
    ''' A piece with no hyphen is appended unchanged as one page, and a piece with two or more
    ''' hyphens adds nothing. A piece with one hyphen is expanded to every page in the inclusive
    ''' range.
    ''' </summary>
    Private Sub tratarcadena(ByVal cadena As String, ByRef numeros() As String, ByRef cantnumeros As Integer)
        Dim cadnum(2) As String
        Dim cont As Integer
        Dim i As Integer
        Dim inversa As String

        cont = 0
        For i = 0 To cadena.Length - 1
            If cadena(i) = "-" Then cont = cont + 1
        Next
        If cont > 1 Then Exit Sub
        If cont = 0 Then
            cantnumeros = cantnumeros + 1
            ReDim Preserve numeros(cantnumeros)
            numeros(cantnumeros - 1) = cadena
        Else 'la cadena tiene un guion
            cadnum(0) = ""
            cadnum(1) = ""
            cont = 0
            For i = 0 To cadena.Length - 1
                If cadena(i) = "-" Then
                    cont = cont + 1
                Else
                    cadnum(cont) = cadnum(cont) & cadena(i)
                End If
            Next
            ' Compares numerically, so "10-9" is swapped and expands to "9","10".
            If Val(cadnum(0)) > Val(cadnum(1)) Then
                inversa = cadnum(0)
                cadnum(0) = cadnum(1)
                cadnum(1) = inversa
            End If
            ' Example: "3-5" appends "3", "4", "5" and raises cantnumeros by three.
            For cont = CInt(Val(cadnum(0))) To CInt(Val(cadnum(1)))
                cantnumeros = cantnumeros + 1
                ReDim Preserve numeros(cantnumeros)
                numeros(cantnumeros - 1) = cont.ToString
            Next

        End If
    End Sub

    ''' <summary>
    ''' Each page gets its own full cycle of initialise, add arguments, run and finalise. The flag
    ''' passed to iniciarlib is 1 only on the first page, and the flag to finalizarlib is 1 only on
    ''' the last; with a single page both are 1.
    ''' </summary>
    Private Sub extraerparte()
        Me.Text = idiom.szTituloWorking
        Dim cont As Integer
        Dim i As Integer
        Dim estado As Integer
        For cont = 0 To cantnumeros - 1
            If cont = 0 Then
                i = 1
            Else
                i = 0
            End If
            estado = iniciarlib(ruta_ghostscript, i)
            comprobarerror(estado)
            Dim arg As String
            arg = "-dNOPAUSE"
            estado = aniadirarglib(arg)
            comprobarerror(estado)
            arg = "-sDEVICE=pdfwrite"
            estado = aniadirarglib(arg)
            comprobarerror(estado)
            arg = "-dBATCH"
            estado = aniadirarglib(arg)
            comprobarerror(estado)
            ' Page 7 of "doc.pdf" into C:\out gives C:\out\0000000007doc.pdf; the ten-digit zero
            ' padding keeps the outputs sorted in page order.
            arg = "-sOUTPUTFILE=" & TextBox2.Text & System.IO.Path.DirectorySeparatorChar & numeros(cont).PadLeft(10, "0"c) & System.IO.Path.GetFileName(TextBox1.Text)
            estado = aniadirarglib(arg)
            comprobarerror(estado)
            ' First and last page are the same number, so each output holds exactly one page.
            arg = "-dFirstPage=" & numeros(cont)
            estado = aniadirarglib(arg)
            comprobarerror(estado)
            arg = "-dLastPage=" & numeros(cont)
            estado = aniadirarglib(arg)
            comprobarerror(estado)
            ' The input file is added after all the options.
            estado = aniadirarglib(TextBox1.Text)
            comprobarerror(estado)
            estado = ejecutarlib()
            comprobarerror(estado)
            If cont = cantnumeros - 1 Then
                i = 1
            Else
                i = 0
            End If
            estado = finalizarlib(i)
            comprobarerror(estado)
        Next
        MsgBox(idiom.szTaskexito, MsgBoxStyle.SystemModal Or MsgBoxStyle.Information, "SelreLia")
        Me.Text = idiom.szTituloReady
        ' Only reached when every page succeeded, since any failure ends the program inside
        ' comprobarerror.
        Trabajando = False
    End Sub

    ''' <summary>
    ''' A code of 1 is treated as success. Any other code shows a message in the chosen language and
    ''' End stops the whole application at once, so the rest of the loop and the reset of Trabajando
    ''' never run.
    ''' </summary>
    Private Sub comprobarerror(ByVal codigo As Integer)
        If codigo = 1 Then Exit Sub
        Dim texto As String
        If Not idio.encastellano Then
            texto = "An error has happened. Check that the input files are valid pdf or psfiles." & vbNewLine _
            & "SelreLia will finish."
        Else
            texto = "Un error ha ocurrido. Compruebe que los ficheros de entrada son ficheros pdf o ps válidos." & vbNewLine _
            & "SelreLia va a finalizar."
        End If
        MsgBox(texto, MsgBoxStyle.Critical, "SelreLia")
        End
    End Sub

End Class
