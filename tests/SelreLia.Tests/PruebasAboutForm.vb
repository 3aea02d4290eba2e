''' <summary>
''' Checks the about window's Spanish texts and that each of its three buttons opens its own
''' address. Inheriting Prueba removes the test's folder afterwards.
''' </summary>
Public Class PruebasAboutForm
    Inherits Prueba

    ''' <summary>
    ''' Each button hands its address to xdg-open, which hands it to the program in BROWSER: here
    ''' a script that writes it down.
    ''' </summary>
    <Fact>
    Public Sub MuestraLosTextosYEntregaCadaDireccion()
        ' The es-ES culture makes the windows load the Spanish texts.
        Preparar("es-ES")
        Pulsar(Principal.Button5)
        Dim v As AboutForm = CType(Esperar("AboutForm"), AboutForm)
        Assert.Equal("Acerca de SelreLia", v.Text)
        Assert.Equal(New IdiomasSpanish().szAbout, v.Label1.Text)
        Assert.Equal("Pulse este botón para ir a PayPal", v.ToolTip1.GetToolTip(v.Button2))

        Dim registro As String = IO.Path.Combine(Carpeta, "direcciones.txt")
        Dim navegador As String = IO.Path.Combine(Carpeta, "navegador.sh")
        ' The script appends its first argument as one line to the log file.
        IO.File.WriteAllText(navegador, "#!/bin/sh" & vbLf & "echo ""$1"" >> " & registro & vbLf)
        Ejecutar("chmod", "+x " & navegador)
        Environment.SetEnvironmentVariable("BROWSER", navegador)
        For Each boton As Button In {v.Button1, v.Button2, v.Button3}
            ' Counting the lines before each click lets the wait see that click's address arrive,
            ' which keeps the log in button order.
            Dim lineas As Integer = If(IO.File.Exists(registro), IO.File.ReadAllLines(registro).Length, 0)
            EnUI(AddressOf boton.PerformClick)
            Hasta(Function() IO.File.Exists(registro) AndAlso IO.File.ReadAllLines(registro).Length > lineas, boton.Text)
        Next
        Assert.Equal({"mailto:developer@mail.example", "https://www.paypal.com/", "https://mail.example/"}, IO.File.ReadAllLines(registro))
        EnUI(AddressOf v.Close)
        ' Closing the about window shows the main window again.
        Assert.True(Principal.Visible)
    End Sub
End Class
