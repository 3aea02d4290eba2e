Namespace My

    Partial Friend Class MyApplication

        ''' <summary>
        ''' The program starts with the main window.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerStepThroughAttribute()> _
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.SelreLia.VentanaPrincipal
        End Sub
    End Class
End Namespace
