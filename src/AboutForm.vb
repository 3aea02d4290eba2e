Public Class AboutForm

    ''' <summary>
    ''' Fills the window with the texts of idiom, an IdiomasSpanish or IdiomasEnglish, and shows it.
    ''' </summary>
    Public Shared Sub CargaForm(ByVal programa As String, ByVal idiom As Object)
        Dim ventana As New AboutForm
        ventana.Text = idiom.szacerca & idiom.szde & programa
        ventana.Label1.Text = idiom.szAbout
        ventana.ToolTip1.SetToolTip(ventana.Button1, idiom.szemail)
        ventana.ToolTip1.SetToolTip(ventana.Button2, idiom.szdonar)
        ventana.ToolTip1.SetToolTip(ventana.Button3, idiom.szverprgs)
        ventana.Show()
    End Sub

    Private Sub AboutForm_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        VentanaPrincipal.Show()
    End Sub

    ''' <summary>
    ''' Opens the address in the system's mail client or browser; Mono can't open an address
    ''' itself, so elsewhere than on Windows xdg-open does it.
    ''' </summary>
    Private Sub abrir(ByVal direccion As String)
        If enWindows() Then
            Process.Start(direccion)
        Else
            Process.Start("xdg-open", direccion)
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        abrir("mailto:developer@mail.example")
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        abrir("https://www.paypal.com/")
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        abrir("https://mail.example/")
    End Sub
End Class
