''' <summary>
''' Holds the Spanish interface texts under the same field and method names as IdiomasEnglish, so
''' either object can supply a text by the same member name. Every field is fixed at construction
''' except szEjecutable and szRuta, which stay Nothing until ajustar concatenates numbits into
''' gsdll&lt;numbits&gt;.dll. numbits must be set first, and ajustar must be called again after any
''' change to it. For example, numbits = "32" makes szEjecutable "Librería dinámica de ghostscript
''' (gsdll32.dll)|gsdll32.dll": the part before the pipe is the description and the part after it is
''' the filter pattern. Unlike the English class, szde here is " de ", with a space on each side,
''' and szNoexiste also begins with a space.
''' </summary>
Public Class IdiomasSpanish
    Public numbits As String
    Public szTipo As String = "Tipo:"
    Public szEjecutable As String
    Public szRuta As String
    Public szNoRuta As String = "No he podido obtener la ruta al ejecutable de GhostScript."
    Public szEspere As String = "Espere a que acabe mi trabajo, por favor."
    Public szTodavia As String = "Todavía estoy creando el archivo."
    Public szTituloReady As String = "SelreLia (Preparado)"
    Public szTTPulsaOrdenar As String = "Pulse para ordenar la lista de forma ascendente/descendente."
    Public szTTPulsaBorrar As String = "Pulse aquí para borrar la lista completa."
    Public szTTPulsaUnir As String = "Pulse aquí para unir los archivos de la lista."
    Public szTTArrastrarBorrar As String = "Arrastre aquí los elementos de la lista que quiera borrar."
    Public szTTArrastrarArchivo As String = "Arrastre aquí los .ps o .pdf que quiera unir desde el explorador o péguelos con Ctrl-V." & vbNewLine & _
"Puede cambiar los elementos de posición arrastrándolos a un nuevo lugar" & vbNewLine & _
"Mientras arrastra, pulse Control + Alt (izquierdos) ó Alt + Shift (izquierdos) para mover la lista hacia arriba o hacia abajo"
    Public szTituloWorking As String = "SelreLia (Trabajando)"
    Public szFiltroSalida As String = "Archivos pdf (*.pdf)|*.pdf"
    Public szArchivoSalida As String = "Archivo de salida"
    Public szEncabezadoColumna As String = "Orden en el que quedarán los ficheros"
    Public szBotonAbrirConcatenar As String = "Deseo concatenar varios ficheros en uno"
    Public szBotonAbrirExtraer As String = "Deseo crear un nuevo fichero de una parte de otro"
    Public szExtractFrom As String = "Extraer de:"
    Public szExaminar As String = "Examinar..."
    Public szFirstPage As String = "Primera página:"
    Public szLastPage As String = "Última página:"
    Public szProced As String = "Proceder"
    Public szNoexiste As String = " no existe."
    Public szfilenoespecificado As String = "Fichero no especificado."
    Public szDeseoCrearTiff As String = "Deseo crear un fichero tiff multi imagen desde un fichero pdf"
    Public szPdfFile As String = "Fichero pdf:"
    Public szTifFile As String = "Fichero tif:"
    Public szFormatTif As String = "Formato del fichero tif resultante:"
    Public szGenerarTif As String = "Generar el fichero tif del fichero pdf especificado"
    Public szFiltroSalidaTif As String = "Ficheros tif (*.tif)|*.tif"
    Public szFileNoValido As String = "no es un fichero válido."
    Public szResolucion As String = "Resolución:"
    Public szppp As String = "ppp"
    Public szDeseoExtraerPaginas As String = "Deseo extraer páginas como documentos individuales"
    Public szDirectorioDestino As String = "Directorio destino:"
    Public szPaginas As String = "Páginas:"
    Public szConexito As String = "ha sido creado con éxito"
    Public szTaskexito As String = "La tarea ha terminado con éxito"
    Public szFormato As String = "Formato:"
    Public szDeseoExtraerImagenes As String = "Deseo extraer páginas como imágenes individuales"
    Public szAbout As String = "Puede colaborar con el desarrollo de muchos modos:" & vbNewLine & vbNewLine & _
 "1. Si encuentra un error" & vbNewLine & vbNewLine & _
 "        Déjeme saberlo." & vbNewLine & vbNewLine & _
 "2. Si el programa es útil para usted" & vbNewLine & vbNewLine & _
 "        Me gustaría leer su comentario." & vbNewLine & vbNewLine & _
 "3. Si ha encontrado un error lingüístico" & vbNewLine & vbNewLine & _
 "        Dígame algo." & vbNewLine & vbNewLine & _
 "4. Si tiene una sugerencia para entregas futuras" & vbNewLine & vbNewLine & _
 "        Envíeme su idea." & vbNewLine & vbNewLine & _
 "5. Desea donar a través de PayPal usando mi email: developer@mail.example" & vbNewLine & vbNewLine & _
 "        Hágalo con el botón apropiado."
    Public szemail As String = "Pulse este botón para enviarme un email"
    Public szdonar As String = "Pulse este botón para ir a PayPal"
    Public szacerca As String = "Acerca"
    Public szde As String = " de "
    Public szacercade As String = "Acerca de..."
    Public szverprgs As String = "Pulse este botón para ver mis programas"
    Public szDeseoExtraerElTexto As String = "Deseo extraer el texto del fichero"
    Public szExtractTextoFrom As String = "Extraer texto de:"
    Public szFiltroSalidaTexto As String = "Ficheros de texto (*.txt)|*.txt"

    Public Sub ajustar()
        szEjecutable = "Librería dinámica de ghostscript (gsdll" & numbits & ".dll)|gsdll" & numbits & ".dll"
        szRuta = "Indícame la ruta a la librería dinámica gsdll" & numbits & ".dll"
    End Sub

End Class
