''' <summary>
''' Holds the English interface texts as public string fields: titles, tooltips, button captions,
''' messages and file-dialog filters written as "description|pattern". Every field is fixed at
''' construction except szEjecutable and szRuta, which stay Nothing until ajustar splices numbits
''' into the library name gsdll&lt;numbits&gt;.dll. numbits must therefore be set before ajustar
''' runs, and ajustar must run again whenever numbits changes. With numbits = "64", szRuta becomes
''' "Show me the path to gsdll64.dll"; if numbits is unset, &amp; treats Nothing as an empty string
''' and gives gsdll.dll. szNoexiste starts with a space so it reads correctly when appended right
''' after other text, and szde is a single space. The field and method names match IdiomasSpanish
''' one for one.
''' </summary>
Public Class IdiomasEnglish
    Public numbits As String
    Public szTipo As String = "Type:"
    Public szEjecutable As String
    Public szRuta As String
    Public szNoRuta As String = "I have been unable to find the path to the GhostScript executable."
    Public szEspere As String = "Please wait that I've finnished my work, please."
    Public szTodavia As String = "I am still building the file."
    Public szTituloReady As String = "SelreLia (Ready)"
    Public szTTPulsaOrdenar As String = "Clic here to order the list ascending/descending."
    Public szTTPulsaBorrar As String = "Clic here to erase the full list."
    Public szTTPulsaUnir As String = "Clic here to join the list files."
    Public szTTArrastrarBorrar As String = "Drop here the list elements that you want to remove."
    Public szTTArrastrarArchivo As String = "Drop here, from the explorer, the .PDF or .PS files that you want to join, or paste them with Ctrl-V." & vbNewLine & _
"You can change the items position draging them" & vbNewLine & _
"While draging, press Control + Alt (Left) or Shift + Alt (left) to scroll the list up or down"
    Public szTituloWorking As String = "SelreLia (Working)"
    Public szFiltroSalida As String = "Pdf files (*.pdf)|*.pdf"
    Public szArchivoSalida As String = "Output file"
    Public szEncabezadoColumna As String = "Order of the files once joined"
    Public szBotonAbrirConcatenar As String = "I wish to concatenate several files into one"
    Public szBotonAbrirExtraer As String = "I wish to create a new file from a part of another one"
    Public szExtractFrom As String = "Extract from:"
    Public szExaminar As String = "Browse..."
    Public szFirstPage As String = "First page:"
    Public szLastPage As String = "Last page:"
    Public szProced As String = "Proceed"
    Public szNoexiste As String = " does not exist."
    Public szfilenoespecificado As String = "File not especified."
    Public szDeseoCrearTiff As String = "I wish to create a tiff multi image file from a pdf file"
    Public szPdfFile As String = "Pdf file:"
    Public szTifFile As String = "Tif file:"
    Public szFormatTif As String = "Resulting tif file format:"
    Public szGenerarTif As String = "Generate the tif file from the especified pdf file"
    Public szFiltroSalidaTif As String = "Tif files (*.tif)|*.tif"
    Public szFileNoValido As String = "is not a valid file."
    Public szResolucion As String = "Resolution:"
    Public szppp As String = "dpi"
    Public szDeseoExtraerPaginas As String = "I wish extract pages as individual documents"
    Public szDirectorioDestino As String = "Target directory:"
    Public szPaginas As String = "Pages:"
    Public szConexito As String = "was created succesfully"
    Public szTaskexito As String = "The task ended succesfully"
    Public szFormato As String = "Format:"
    Public szDeseoExtraerImagenes As String = "I wish to extract pages as individual images"
    Public szAbout As String = "You can collaborate with the development in many ways:" & vbNewLine & vbNewLine & _
   "1. If you find an error" & vbNewLine & vbNewLine & _
   "        Let me know about." & vbNewLine & vbNewLine & _
   "2. If the program is useful to you" & vbNewLine & vbNewLine & _
   "        I would like to read your comment." & vbNewLine & vbNewLine & _
   "3. If you have found a linguistic error" & vbNewLine & vbNewLine & _
   "        Tell me something." & vbNewLine & vbNewLine & _
   "4. If you have a suggestion for future releases" & vbNewLine & vbNewLine & _
   "        Send me your idea." & vbNewLine & vbNewLine & _
   "5. You wish to donate with PayPal to my email address: developer@mail.example " & vbNewLine & vbNewLine & _
   "        Do this with the appropriate button."
    Public szemail As String = "Press this button to send me an email"
    Public szdonar As String = "Press this button to go to PayPal"
    Public szacerca As String = "About"
    Public szde As String = " "
    Public szacercade As String = "About..."
    Public szverprgs As String = "Press this button to see my programs"
    Public szDeseoExtraerElTexto As String = "I wish to extract the text from the file"
    Public szExtractTextoFrom As String = "Extract text from:"
    Public szFiltroSalidaTexto As String = "Text files (*.txt)|*.txt"
    Public Sub ajustar()
        szEjecutable = "Ghostscript dinamic library (gsdll" & numbits & ".dll)|gsdll" & numbits & ".dll"
        szRuta = "Show me the path to gsdll" & numbits & ".dll"
    End Sub
End Class
