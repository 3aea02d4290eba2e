<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Deletes, after each test, the folder that it made, and leaves Mono's file dialogs pointed at
''' the temp folder instead.
''' </summary>
Public MustInherit Class Prueba
    Implements IDisposable

    Public Sub Dispose() Implements IDisposable.Dispose
        If Carpeta Is Nothing Then Return
        IO.Directory.Delete(Carpeta, True)
        Carpeta = Nothing
        CarpetaDeLosDialogos(IO.Path.GetTempPath)
    End Sub
End Class

''' <summary>
''' Runs the program's windows on one STA thread with a message loop, as the program does, and
''' answers from the test's thread the dialogs that they open. Also makes the input files.
''' </summary>
Public Module Pantalla
    Private ancla As Form
    Private Const Privado As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Instance
    Public ReadOnly Libreria As String = If(IO.File.Exists("/usr/lib/x86_64-linux-gnu/libgs.so.10"), "/usr/lib/x86_64-linux-gnu/libgs.so.10", "/usr/lib/aarch64-linux-gnu/libgs.so.10")
    Public Carpeta As String

    ''' <summary>
    ''' A new empty folder as the current directory, with a SelreLia.cfg of the given lines unless
    ''' Nothing. It is made in the home folder, as a user's files are: Ghostscript's safe mode lets
    ''' its devices write in the temp folder whatever switch names the file.
    ''' </summary>
    Public Sub NuevaCarpeta(ParamArray cfg() As String)
        Carpeta = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "selrelia-" & Guid.NewGuid.ToString("N"))
        IO.Directory.CreateDirectory(Carpeta)
        Environment.CurrentDirectory = Carpeta
        CarpetaDeLosDialogos(Carpeta)
        If cfg.Length > 0 Then IO.File.WriteAllLines(IO.Path.Combine(Carpeta, "SelreLia.cfg"), cfg)
    End Sub

    ''' <summary>
    ''' Mono's file dialogs open in the last folder used; when it is gone they open in Desktop, and
    ''' there they take no typed path if the home folder has no Desktop. This sets that folder.
    ''' </summary>
    Public Sub CarpetaDeLosDialogos(ByVal ruta As String)
        GetType(Form).Assembly.GetType("System.Windows.Forms.MWFConfig").GetMethod("SetValue").Invoke(Nothing, {"FileDialog", "LastFolder", ruta})
    End Sub

    Public Sub EnUI(ByVal accion As Action)
        If ancla Is Nothing Then
            Dim listo As New ManualResetEvent(False)
            Dim hilo As New Thread(Sub()
                                       ancla = New Form
                                       ancla.Handle.ToString()
                                       listo.Set()
                                       Application.Run()
                                   End Sub)
            hilo.SetApartmentState(ApartmentState.STA)
            hilo.IsBackground = True
            hilo.Start()
            listo.WaitOne()
        End If
        EnHilo(ancla, accion)
    End Sub

    ''' <summary>
    ''' Runs accion on the thread of the control and waits for it, a minute at most.
    ''' </summary>
    Private Sub EnHilo(ByVal control As Control, ByVal accion As Action)
        If Not control.InvokeRequired Then
            accion()
            Return
        End If
        Dim llamada As IAsyncResult = control.BeginInvoke(accion)
        If Not llamada.AsyncWaitHandle.WaitOne(60000) Then Throw New TimeoutException(accion.Method.Name)
        control.EndInvoke(llamada)
    End Sub

    ''' <summary>
    ''' Waits until condicion holds, a minute at most.
    ''' </summary>
    Public Sub Hasta(ByVal condicion As Func(Of Boolean), ByVal que As String)
        Dim limite As Date = Date.Now.AddMinutes(1)
        While Not condicion()
            If Date.Now > limite Then Throw New TimeoutException(que)
            Thread.Sleep(50)
        End While
    End Sub

    ''' <summary>
    ''' Starts the program's main window in the given culture, as a new default instance, without
    ''' waiting: its Load may ask for the library. The culture flows from this thread into every
    ''' call made on the windows' thread. The join window, shown modal, is kept after closing, so
    ''' it is made anew too.
    ''' </summary>
    Public Sub Arrancar(ByVal cultura As String)
        Thread.CurrentThread.CurrentUICulture = New Globalization.CultureInfo(cultura)
        EnUI(Sub()
                 SelreLia.My.MyProject.Forms.VentanaPrincipal = Nothing
                 SelreLia.My.MyProject.Forms.VentanaConcatenarArchivos = Nothing
             End Sub)
        Lanzar(Sub() SelreLia.My.MyProject.Forms.VentanaPrincipal.Show())
    End Sub

    ''' <summary>
    ''' A new folder with a valid cfg, and the main window started from it.
    ''' </summary>
    Public Sub Preparar(Optional ByVal cultura As String = "en-US")
        NuevaCarpeta(Libreria, (IntPtr.Size * 8).ToString)
        Arrancar(cultura)
        Esperar("VentanaPrincipal")
    End Sub

    Public Function Principal() As VentanaPrincipal
        Dim v As VentanaPrincipal = Nothing
        EnUI(Sub() v = SelreLia.My.MyProject.Forms.VentanaPrincipal)
        Return v
    End Function

    ''' <summary>
    ''' Clicks without waiting, since the click may open a modal dialog. The button takes the focus
    ''' first, as under a user's click.
    ''' </summary>
    Public Sub Pulsar(ByVal boton As Button)
        Lanzar(Sub()
                   boton.Focus()
                   boton.PerformClick()
               End Sub)
    End Sub

    ''' <summary>
    ''' Closes a tool window once its worker has ended the run.
    ''' </summary>
    Public Sub Cerrar(ByVal v As Form)
        Hasta(Function() Not Trabajando(v), "fin del trabajo")
        EnUI(AddressOf v.Close)
    End Sub

    ''' <summary>
    ''' Whether the tool window's worker is running, as its own flag says.
    ''' </summary>
    Public Function Trabajando(ByVal v As Form) As Boolean
        Return CBool(v.GetType.GetField("Trabajando", Privado).GetValue(v))
    End Function

    Public Sub Lanzar(ByVal accion As Action)
        ancla.BeginInvoke(accion)
    End Sub

    ''' <summary>
    ''' Raises a control's event as Windows Forms does, through its protected On method.
    ''' </summary>
    Public Sub Evento(ByVal control As Control, ByVal metodo As String, ByVal args As EventArgs)
        EnUI(Sub() control.GetType.GetMethod(metodo, Privado).Invoke(control, {args}))
    End Sub

    ''' <summary>
    ''' Clicks a button of the main window and returns the window it opens.
    ''' </summary>
    Public Function Abrir(Of T As Form)(ByVal boton As Button) As T
        Pulsar(boton)
        Return CType(Esperar(GetType(T).Name), T)
    End Function

    Public Function Esperar(ByVal tipo As String) As Form
        Dim hallado As Form = Nothing
        Hasta(Function()
                  Try
                      hallado = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) f.GetType.Name = tipo AndAlso f.Visible AndAlso Not f.IsDisposed)
                  Catch ex As InvalidOperationException
                  End Try
                  Return hallado IsNot Nothing
              End Function, tipo)
        Return hallado
    End Function

    ''' <summary>
    ''' Answers the next message box and returns its text.
    ''' </summary>
    Public Function Mensaje() As String
        Dim f As Form = Esperar("MessageBoxForm")
        Dim texto As String = CStr(f.GetType.GetField("msgbox_text", Privado).GetValue(f))
        EnHilo(f, AddressOf f.Close)
        Return texto
    End Function

    ''' <summary>
    ''' Answers the next file or folder dialog with ruta, or cancels it when ruta is Nothing.
    ''' </summary>
    Public Sub Elegir(ByVal ruta As String)
        Dim f As Form = Esperar("DialogForm")
        Dim dialogo As Object = f.GetType.GetField("owner", Privado).GetValue(f)
        Dim tipo As Type = If(TypeOf dialogo Is FileDialog, GetType(FileDialog), GetType(FolderBrowserDialog))
        Dim campo As Func(Of String, Object) = Function(nombre) tipo.GetField(nombre, Privado).GetValue(dialogo)
        EnHilo(f, Sub()
                      If ruta Is Nothing Then
                          CType(campo("cancelButton"), Button).PerformClick()
                      ElseIf TypeOf dialogo Is FileDialog Then
                          ' The user types the path into the name box and presses the
                          ' dialog's own button.
                          CType(campo("fileNameComboBox"), ComboBox).Text = ruta
                          CType(campo("openSaveButton"), Button).PerformClick()
                      Else
                          CType(dialogo, FolderBrowserDialog).SelectedPath = ruta
                          CType(campo("okButton"), Button).PerformClick()
                      End If
                  End Sub)
        Hasta(Function() Not f.Visible Or f.IsDisposed, "cierre del diálogo")
    End Sub

    ''' <summary>
    ''' Runs a program of the machine and returns what it printed.
    ''' </summary>
    Public Function Ejecutar(ByVal programa As String, ByVal argumentos As String) As String
        Dim info As New ProcessStartInfo(programa, argumentos)
        info.UseShellExecute = False
        info.RedirectStandardOutput = True
        Using p As Process = Process.Start(info)
            Dim salida As String = p.StandardOutput.ReadToEnd
            p.WaitForExit()
            Return salida
        End Using
    End Function

    ''' <summary>
    ''' Writes a PostScript file of 144 x 72 point pages, one word a page, in the current folder;
    ''' with pdf True it is turned into a PDF by Ghostscript's own program.
    ''' </summary>
    Public Function Documento(ByVal nombre As String, ByVal pdf As Boolean, ParamArray palabras() As String) As String
        Dim ps As String = IO.Path.Combine(Carpeta, IO.Path.GetFileNameWithoutExtension(nombre) & ".ps")
        Dim texto As String = "%!PS" & vbLf & "<< /PageSize [144 72] >> setpagedevice /Helvetica findfont 20 scalefont setfont" & vbLf
        For Each palabra As String In palabras
            texto &= "10 30 moveto (" & palabra & ") show showpage" & vbLf
        Next
        IO.File.WriteAllText(ps, texto)
        If Not pdf Then Return ps
        Dim destino As String = IO.Path.Combine(Carpeta, nombre)
        Ejecutar("gs", "-q -dNOPAUSE -dBATCH -sDEVICE=pdfwrite -sOutputFile=" & destino & " " & ps)
        Return destino
    End Function

    ''' <summary>
    ''' The words of a PDF, in page order.
    ''' </summary>
    Public Function Palabras(ByVal pdf As String) As String
        Return String.Join(" ", Ejecutar("pdftotext", pdf & " -").Split(New Char() {" "c, vbLf(0), vbFormFeed(0)}, StringSplitOptions.RemoveEmptyEntries))
    End Function
End Module
