''' <summary>
''' Main menu form: on load it picks a Spanish or English text set, labels its buttons, and makes
''' sure SelreLia.cfg in the working directory records an executable path, asking the user when
''' needed. The path and text set sit in fields that AboutForm and other windows can reach, and each
''' button hides this form and opens another window.
''' </summary>
Public Class VentanaPrincipal

    ''' <summary>
    ''' Set during Load, either from the first line of SelreLia.cfg or from the file dialog; if
    ''' neither gives a path, the program ends.
    ''' </summary>
    Public ruta_ghostscript As String
    ''' <summary>
    ''' Working directory with a trailing backslash, so file names can be appended directly.
    ''' </summary>
    Public directorio_actual As String
    ''' <summary>
    ''' Untyped so it can hold either IdiomasSpanish or IdiomasEnglish and reach their members
    ''' late-bound.
    ''' </summary>
    Dim idiom

    Private Sub ConcatenarArchivos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ConcatenarArchivos.Click
        Me.Hide()
        ' ShowDialog blocks here until that window closes, while the other buttons use Show and
        ' return at once.
        VentanaConcatenarArchivos.ShowDialog()
    End Sub

    Private Sub VentanaPrincipal_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim id As New Idiomas

        If id.encastellano Then
            idiom = New IdiomasSpanish
        Else
            idiom = New IdiomasEnglish
        End If

        ' numbits is copied before ajustar is called.
        idiom.numbits = id.numbits
        idiom.ajustar()


        ConcatenarArchivos.Text = idiom.szBotonAbrirConcatenar
        Button1.Text = idiom.szBotonAbrirExtraer
        Button2.Text = idiom.szDeseoCrearTiff
        Button3.Text = idiom.szDeseoExtraerPaginas
        Button4.Text = idiom.szDeseoExtraerImagenes
        Button5.Text = idiom.szacercade
        Button6.Text = idiom.szDeseoExtraerElTexto

        Dim ruta_actual As String
        Dim version_cfg As String
        ruta_actual = System.IO.Directory.GetCurrentDirectory & "\"


        directorio_actual = ruta_actual
        If FileIO.FileSystem.FileExists(ruta_actual & "SelreLia.cfg") Then

            Dim lector As System.IO.StreamReader
            lector = New System.IO.StreamReader(ruta_actual & "SelreLia.cfg")
            ruta_ghostscript = lector.ReadLine
            version_cfg = lector.ReadLine()
            lector.Close()
            ' The saved path is kept only if that file still exists and the second line equals the
            ' current numbits. Otherwise, for example with a file written under another numbits
            ' value, the config is deleted and the dialog below runs.
            If FileIO.FileSystem.FileExists(ruta_ghostscript) And _
            version_cfg = idiom.numbits Then
                Exit Sub
            Else
                FileIO.FileSystem.DeleteFile("SelreLia.cfg")
            End If
        End If
        Dim ventana_busqueda As New OpenFileDialog
        ventana_busqueda.Filter = idiom.szEjecutable
        ventana_busqueda.InitialDirectory = System.Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles)
        ventana_busqueda.Title = idiom.szRuta
        If ventana_busqueda.ShowDialog = Windows.Forms.DialogResult.OK Then
            Dim writer As System.IO.StreamWriter
            writer = New System.IO.StreamWriter(ruta_actual & "SelreLia.cfg")
            ruta_ghostscript = ventana_busqueda.FileName
            writer.WriteLine(ruta_ghostscript)
            writer.WriteLine(idiom.numbits)
            writer.Close()
        Else
            ' Cancelling leaves no path, so after the message, End stops the whole application.
            MsgBox(idiom.szNoRuta, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "SelreLia")
            End
        End If
    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Hide()
        VentanaExtraerParteArchivo.Show()
    End Sub
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Hide()
        VentanaGenerarTiff.Show()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Hide()
        VentanaExtraerPaginas.Show()
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Me.Hide()
        VentanaExtraerImagenes.Show()
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Me.Hide()
        ' Passes the current text set along so the about window uses the same language.
        AboutForm.CargaForm("SelreLia", idiom)
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Me.Hide()
        VentanaExtraerTexto.Show()
    End Sub
End Class
