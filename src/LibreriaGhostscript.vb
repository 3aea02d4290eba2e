''' <summary>
''' Drives Ghostscript's dynamic library, loaded from the path the user chose (gsdll32.dll or
''' gsdll64.dll on Windows, libgs.so elsewhere). Every function returns 1 on success and 0 on
''' failure, which the windows hand to comprobarerror.
''' </summary>
Module LibreriaGhostscript
    Private Declare Function LoadLibrary Lib "kernel32" (ByVal ruta As String) As IntPtr
    Private Declare Function GetProcAddress Lib "kernel32" (ByVal libreria As IntPtr, ByVal nombre As String) As IntPtr
    Private Declare Function FreeLibrary Lib "kernel32" (ByVal libreria As IntPtr) As Boolean
    Private Declare Function dlopen Lib "libdl.so.2" (ByVal ruta As String, ByVal modo As Integer) As IntPtr
    Private Declare Function dlsym Lib "libdl.so.2" (ByVal libreria As IntPtr, ByVal nombre As String) As IntPtr
    Private Declare Function dlclose Lib "libdl.so.2" (ByVal libreria As IntPtr) As Integer

    Private Delegate Function gsapi_new_instance(ByRef instancia As IntPtr, ByVal llamador As IntPtr) As Integer
    Private Delegate Function gsapi_init_with_args(ByVal instancia As IntPtr, ByVal argc As Integer, ByVal argv() As String) As Integer
    Private Delegate Function gsapi_exit(ByVal instancia As IntPtr) As Integer
    Private Delegate Sub gsapi_delete_instance(ByVal instancia As IntPtr)

    Private libreria As IntPtr
    Private instancia As IntPtr
    ''' <summary>
    ''' Nothing until iniciarlib starts a new list, and again after finalizarlib.
    ''' </summary>
    Private argumentos As List(Of String)

    Public Function enWindows() As Boolean
        Return Environment.OSVersion.Platform = PlatformID.Win32NT
    End Function

    ''' <summary>
    ''' Returns the library's function as a delegate of the given type, or Nothing if it is missing.
    ''' </summary>
    Private Function funcion(ByVal nombre As String, ByVal tipo As Type) As Object
        Dim direccion As IntPtr
        If enWindows() Then
            direccion = GetProcAddress(libreria, nombre)
        Else
            direccion = dlsym(libreria, nombre)
        End If
        If direccion = IntPtr.Zero Then Return Nothing
        Return Runtime.InteropServices.Marshal.GetDelegateForFunctionPointer(direccion, tipo)
    End Function

    ''' <summary>
    ''' Modo 1 loads the library at ruta; modo 0 keeps the one already loaded. Then a new instance
    ''' and an empty argument list are made.
    ''' </summary>
    Public Function iniciarlib(ByVal ruta As String, ByVal modo As Integer) As Integer
        If modo = 1 Then
            If enWindows() Then
                libreria = LoadLibrary(ruta)
            Else
                ' 2 is RTLD_NOW: every symbol is resolved at once.
                libreria = dlopen(ruta, 2)
            End If
        End If
        If libreria = IntPtr.Zero Then Return 0
        Dim nueva As gsapi_new_instance = funcion("gsapi_new_instance", GetType(gsapi_new_instance))
        If nueva Is Nothing Then Return 0
        If nueva(instancia, IntPtr.Zero) < 0 Then Return 0
        ' Ghostscript ignores the first argument, the program's name.
        argumentos = New List(Of String)
        argumentos.Add("SelreLia")
        Return 1
    End Function

    Public Function aniadirarglib(ByVal arg As String) As Integer
        If argumentos Is Nothing Then Return 0
        argumentos.Add(arg)
        Return 1
    End Function

    Public Function ejecutarlib() As Integer
        If instancia = IntPtr.Zero Then Return 0
        Dim ejecutar As gsapi_init_with_args = funcion("gsapi_init_with_args", GetType(gsapi_init_with_args))
        Dim salir As gsapi_exit = funcion("gsapi_exit", GetType(gsapi_exit))
        If ejecutar Is Nothing Or salir Is Nothing Then Return 0
        Dim codigo As Integer = ejecutar(instancia, argumentos.Count, argumentos.ToArray)
        Dim codigosalida As Integer = salir(instancia)
        ' -101 is Ghostscript's quit, a normal end.
        If (codigo = 0 Or codigo = -101) And codigosalida = 0 Then Return 1
        Return 0
    End Function

    ''' <summary>
    ''' Deletes the instance; modo 1 also unloads the library.
    ''' </summary>
    Public Function finalizarlib(ByVal modo As Integer) As Integer
        If instancia = IntPtr.Zero Then Return 0
        Dim borrar As gsapi_delete_instance = funcion("gsapi_delete_instance", GetType(gsapi_delete_instance))
        If borrar Is Nothing Then Return 0
        borrar(instancia)
        instancia = IntPtr.Zero
        argumentos = Nothing
        If modo = 1 Then
            If enWindows() Then
                FreeLibrary(libreria)
            Else
                dlclose(libreria)
            End If
            libreria = IntPtr.Zero
        End If
        Return 1
    End Function

    ''' <summary>
    ''' Shows a folder chooser; returns the chosen folder, or "" when cancelled.
    ''' </summary>
    Public Function getRutaCarpeta() As String
        Dim carpeta As New FolderBrowserDialog
        getRutaCarpeta = ""
        If carpeta.ShowDialog = DialogResult.OK Then getRutaCarpeta = carpeta.SelectedPath
        carpeta.Dispose()
    End Function
End Module
